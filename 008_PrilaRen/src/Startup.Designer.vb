<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Startup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Startup))
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.Label_Process = New System.Windows.Forms.Label()
        Me.Timer_Delay = New System.Windows.Forms.Timer(Me.components)
        Me.Label_Copyright = New System.Windows.Forms.Label()
        Me.BGW_Prepare = New System.ComponentModel.BackgroundWorker()
        Me.Label_Ver = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label_Title
        '
        Me.Label_Title.BackColor = System.Drawing.Color.Transparent
        Me.Label_Title.Font = New System.Drawing.Font("微软雅黑", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Title.ForeColor = System.Drawing.Color.Blue
        Me.Label_Title.Location = New System.Drawing.Point(4, 21)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(630, 83)
        Me.Label_Title.TabIndex = 0
        Me.Label_Title.Text = "铭振风机选型"
        Me.Label_Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label_Title.UseWaitCursor = True
        '
        'Label_Process
        '
        Me.Label_Process.BackColor = System.Drawing.Color.Transparent
        Me.Label_Process.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Process.ForeColor = System.Drawing.Color.Yellow
        Me.Label_Process.Location = New System.Drawing.Point(3, 202)
        Me.Label_Process.Name = "Label_Process"
        Me.Label_Process.Size = New System.Drawing.Size(631, 43)
        Me.Label_Process.TabIndex = 1
        Me.Label_Process.Text = "Welcome..."
        Me.Label_Process.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label_Process.UseWaitCursor = True
        '
        'Timer_Delay
        '
        '
        'Label_Copyright
        '
        Me.Label_Copyright.BackColor = System.Drawing.Color.Transparent
        Me.Label_Copyright.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Copyright.ForeColor = System.Drawing.Color.Yellow
        Me.Label_Copyright.Location = New System.Drawing.Point(3, 254)
        Me.Label_Copyright.Name = "Label_Copyright"
        Me.Label_Copyright.Size = New System.Drawing.Size(631, 43)
        Me.Label_Copyright.TabIndex = 1
        Me.Label_Copyright.Text = "Copyright © 2018-2022 Sample Fan Works Co., Ltd. All righ" & _
    "ts reserved."
        Me.Label_Copyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label_Copyright.UseWaitCursor = True
        '
        'BGW_Prepare
        '
        Me.BGW_Prepare.WorkerReportsProgress = True
        '
        'Label_Ver
        '
        Me.Label_Ver.BackColor = System.Drawing.Color.Transparent
        Me.Label_Ver.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Ver.ForeColor = System.Drawing.Color.Yellow
        Me.Label_Ver.Location = New System.Drawing.Point(12, 116)
        Me.Label_Ver.Name = "Label_Ver"
        Me.Label_Ver.Size = New System.Drawing.Size(613, 43)
        Me.Label_Ver.TabIndex = 2
        Me.Label_Ver.Text = "Ver. 1.0.0.0"
        Me.Label_Ver.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label_Ver.UseWaitCursor = True
        '
        'Startup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(637, 309)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_Ver)
        Me.Controls.Add(Me.Label_Copyright)
        Me.Controls.Add(Me.Label_Process)
        Me.Controls.Add(Me.Label_Title)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Startup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Startup"
        Me.UseWaitCursor = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents Label_Process As System.Windows.Forms.Label
    Friend WithEvents Timer_Delay As System.Windows.Forms.Timer
    Friend WithEvents Label_Copyright As System.Windows.Forms.Label
    Friend WithEvents BGW_Prepare As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label_Ver As System.Windows.Forms.Label
End Class
