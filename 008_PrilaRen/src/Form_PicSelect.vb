''' <summary>
''' Lets the user browse, pick and manage the pictures of one of five categories in a paged
''' thumbnail list, and hands back the chosen picture's ID and file path through public fields with
''' DialogResult OK. The constructor fixes the category and thumbnail size, and the page totals are
''' copied from shared globals on load and written back on close. Each page of 50 records is fetched
''' once into a shared global array by GetGraphToGlobal, which calls PicPagination first to count
''' and size the cache. The page is then flagged as loaded, turned into thumbnails by
''' SetGraphToImagelist and listed by LoadGraphToListView. Image index, list item index and cache
''' offset stay aligned, and the context-menu and button handlers change the database and then
''' recount or reload.
''' </summary>
Public Class Form_PicSelect
    ''' <summary>
    ''' Set only by the double-click and OK handlers, just before the form closes with DialogResult
    ''' OK, so a caller reads it after ShowDialog returns. It holds the list item's text, which
    ''' LoadGraphToListView fills with the record's GraphID.
    ''' </summary>
    Public m_SelectedPicID As String                    '选择的图形ID
    ''' <summary>
    ''' Holds the ImageList key of the chosen thumbnail. SetGraphToImagelist sets each key to the
    ''' cached GraphFile, so this is the path the thumbnail was built from, or the bundled EMF
    ''' thumbnail's source path for EMF records.
    ''' </summary>
    Public m_SelectedPicFile As String                  '选择的图形文件名
    '******************************************
    Private m_GraphType As Integer                      '传入的图片类型：1为实景图，2为接线图，3为安装图，4为原理图，5为铭牌
    ''' <summary>
    ''' Comes from the constructor and is replaced by the two zoom buttons. It only reaches the
    ''' thumbnails when SetGraphToImagelist next runs, which is why both zoom handlers reload the
    ''' current page.
    ''' </summary>
    Private m_GraphSize As Size                         '传入的图片尺寸
    ''' <summary>
    ''' Holds only the current page's thumbnails. Image n matches ListView item n and cached record
    ''' (page-1)*50+n, and its key is that record's file path. Selection, delete and double-click
    ''' all depend on this alignment.
    ''' </summary>
    Private m_ImageList As New ImageList                '图片库：存放所有ListView中要显示的图片
    ''' <summary>
    ''' One-based. Page 1 covers cache indexes 0 to 49, and page k starts at (k-1)*50.
    ''' </summary>
    Private m_CurrentPage As Integer                    '现在停在第几页数据
    ''' <summary>
    ''' Stays zero until PicPagination counts the category. GetGraphToGlobal treats zero as the cue
    ''' to count and size the cache before writing into it.
    ''' </summary>
    Private m_TotalPage As Integer                      '总共多少页数据
    Private m_TotalPic As Integer                       '总共有多少张图片
    ''' <summary>
    ''' Also used as the 50-pixel step of the zoom buttons, so changing the page size changes the
    ''' zoom step as well.
    ''' </summary>
    Private Const PAGEITEMS As Integer = 50             '每页展示的DATA数量
    '********只允许在TEXTBOX中输入整数******************
    Private Sub TextBox_InputLimit_Integer(sender As Object, e As KeyPressEventArgs) Handles TextBox_page.KeyPress
        ' Every key other than a digit or one of the two character codes tested here is swallowed
        ' by setting Handled. Typed input can therefore reach Button_goto only as digits.
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or e.KeyChar = ChrW(127) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    '*********************************************
    Private Sub Form_PicSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim pl_cmd As New System.Text.StringBuilder(4000)
        Dim pl_OriginalData As New System.Text.StringBuilder(4000)

        Text = "图形选择"
        Button_YES.Text = "确定"
        Button_Cancel.Text = "取消"

        '************通过GraphType参数获取总图片数和总页数
        Select Case m_GraphType
            Case 1                  '1-实景图，2-接线图，3-安装图，4-原理图，5-铭牌
                m_TotalPic = g_Graph_Photo_TotalPic  '指定类别的图片总数
                m_TotalPage = g_Graph_Photo_TotalPage  '指定类别的总页数
            Case 2
                m_TotalPic = g_Graph_Wiring_TotalPic '指定类别的图片总数
                m_TotalPage = g_Graph_Wiring_TotalPage  '指定类别的总页数
            Case 3
                m_TotalPic = g_Graph_Drawing_TotalPic '指定类别的图片总数
                m_TotalPage = g_Graph_Drawing_TotalPage  '指定类别的总页数
            Case 4
                m_TotalPic = g_Graph_Schematic_TotalPic '指定类别的图片总数
                m_TotalPage = g_Graph_Schematic_TotalPage  '指定类别的总页数
            Case 5
                m_TotalPic = g_Graph_NamePlate_TotalPic '指定类别的图片总数
                m_TotalPage = g_Graph_NamePlate_TotalPage  '指定类别的总页数
        End Select
        ' Nothing is selected yet. OK stays disabled until SelectedIndexChanged sees a selection,
        ' which lets Button_YES_Click read item 0 without checking.
        Button_YES.Enabled = False

        m_CurrentPage = 1       '当前页是第一页
        ' On a first visit this costs one list query for the page plus one data query per picture,
        ' before any thumbnail is drawn.
        LoadGraphToListView(m_CurrentPage)
    End Sub

    ''' <summary>
    ''' Writes the totals back so the next instance of this form for the same category starts with
    ''' them and can skip the COUNT query. New totals from a delete or purge that ran PicPagination
    ''' are passed on this way too.
    ''' </summary>
    Private Sub Form_PicSelect_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

        Select Case m_GraphType
            Case 1
                g_Graph_Photo_TotalPic = m_TotalPic  '指定类别的图片总数
                g_Graph_Photo_TotalPage = m_TotalPage  '指定类别的总页数
            Case 2
                g_Graph_Wiring_TotalPic = m_TotalPic '指定类别的图片总数
                g_Graph_Wiring_TotalPage = m_TotalPage  '指定类别的总页数
            Case 3
                g_Graph_Drawing_TotalPic = m_TotalPic '指定类别的图片总数
                g_Graph_Drawing_TotalPage = m_TotalPage  '指定类别的总页数
            Case 4
                g_Graph_Schematic_TotalPic = m_TotalPic '指定类别的图片总数
                g_Graph_Schematic_TotalPage = m_TotalPage  '指定类别的总页数
            Case 5
                g_Graph_NamePlate_TotalPic = m_TotalPic '指定类别的图片总数
                g_Graph_NamePlate_TotalPage = m_TotalPage  '指定类别的总页数
        End Select
    End Sub

    '''<summary>
    ''' 根据GraphType,GraphSize和指定的页码，按照每页50个图片的原则，从数据库读图信息后设置到对应的
    ''' m_ImageList中，然后加载到ListView_Pic.LargeImageList = m_ImageList中，设置该ListView
    '''</summary>
    '''<param name="PageNo">要载入的页码</param>
    Private Sub LoadGraphToListView(ByVal PageNo As Integer)
        Dim i As Integer
        Dim ItemLB As Integer
        Dim ItemUB As Integer
        Dim ListViewTitle As String
        ListView_Pic.Clear()                    '清空listview控件的列头与全部内容，并且仅对于图形选择用列表形式显示
        ' Clearing the list drops any selection, so OK is disabled to match until the user picks
        ' an item again.
        Button_YES.Enabled = False

        Select Case m_GraphType
            Case 1
                ' A Nothing array means PicPagination has never sized this category, so the page
                ' is fetched, which counts first. Otherwise the per-page flag decides, indexed
                ' from zero: page 3 checks flag 2, and a True flag means the cache is reused with
                ' no database read.
                If IsNothing(g_Graph_Photo) Then
                    GetGraphToGlobal(m_GraphType, PageNo)   '将指定页数的图片信息载入全局变量
                Else
                    If g_Graph_Photo_PageLoad(PageNo - 1) = False Then '该页未被加载到全局内存中
                        GetGraphToGlobal(m_GraphType, PageNo)   '将指定页数的图片信息载入全局变量
                    End If
                End If
                ' Thumbnails are built from the cache at the current m_GraphSize. This is how a
                ' zoom click takes effect without re-reading the database.
                SetGraphToImagelist(m_GraphType, m_GraphSize, PageNo)
                ListView_Pic.LargeImageList = m_ImageList    '将该页图片导入ListView
                ' The loop is bounded by the image count, not PAGEITEMS, so a short last page
                ' lists only its own records. With 120 pictures, page 3 gives 20 items read from
                ' cache indexes 100 to 119. Item text is the GraphID and the image index is the
                ' position.
                For i = 0 To m_ImageList.Images.Count - 1
                    ListView_Pic.Items.Add(g_Graph_Photo((PageNo - 1) * PAGEITEMS + i).GraphID, i)
                Next
            ' Cases 2 to 5 repeat the photo steps on their own cached array and loaded-flag array.
            Case 2

                If IsNothing(g_Graph_Wiring) Then
                    GetGraphToGlobal(m_GraphType, PageNo)   '将指定页数的图片信息载入全局变量
                Else
                    If g_Graph_Wiring_PageLoad(PageNo - 1) = False Then '该页未被加载到全局内存中
                        GetGraphToGlobal(m_GraphType, PageNo)   '将指定页数的图片信息载入全局变量
                    End If
                End If
                SetGraphToImagelist(m_GraphType, m_GraphSize, PageNo)
                ListView_Pic.LargeImageList = m_ImageList    '将该页图片导入ListView
                For i = 0 To m_ImageList.Images.Count - 1
                    ListView_Pic.Items.Add(g_Graph_Wiring((PageNo - 1) * PAGEITEMS + i).GraphID, i)
                Next
            Case 3
                If IsNothing(g_Graph_Drawing) Then
                    GetGraphToGlobal(m_GraphType, PageNo)   '将指定页数的图片信息载入全局变量
                Else
                    If g_Graph_Drawing_PageLoad(PageNo - 1) = False Then '该页未被加载到全局内存中
                        GetGraphToGlobal(m_GraphType, PageNo)   '将指定页数的图片信息载入全局变量
                    End If
                End If
                SetGraphToImagelist(m_GraphType, m_GraphSize, PageNo)
                ListView_Pic.LargeImageList = m_ImageList    '将该页图片导入ListView
                For i = 0 To m_ImageList.Images.Count - 1
                    ListView_Pic.Items.Add(g_Graph_Drawing((PageNo - 1) * PAGEITEMS + i).GraphID, i)
                Next
            Case 4
                If IsNothing(g_Graph_Schematic) Then
                    GetGraphToGlobal(m_GraphType, PageNo)   '将指定页数的图片信息载入全局变量
                Else
                    If g_Graph_Schematic_PageLoad(PageNo - 1) = False Then '该页未被加载到全局内存中
                        GetGraphToGlobal(m_GraphType, PageNo)   '将指定页数的图片信息载入全局变量
                    End If
                End If
                SetGraphToImagelist(m_GraphType, m_GraphSize, PageNo)
                ListView_Pic.LargeImageList = m_ImageList    '将该页图片导入ListView
                For i = 0 To m_ImageList.Images.Count - 1
                    ListView_Pic.Items.Add(g_Graph_Schematic((PageNo - 1) * PAGEITEMS + i).GraphID, i)
                Next
            Case 5
                If IsNothing(g_Graph_NamePlate) Then
                    GetGraphToGlobal(m_GraphType, PageNo)   '将指定页数的图片信息载入全局变量
                Else
                    If g_Graph_NamePlate_PageLoad(PageNo - 1) = False Then '该页未被加载到全局内存中
                        GetGraphToGlobal(m_GraphType, PageNo)   '将指定页数的图片信息载入全局变量
                    End If
                End If
                SetGraphToImagelist(m_GraphType, m_GraphSize, PageNo)
                ListView_Pic.LargeImageList = m_ImageList    '将该页图片导入ListView
                For i = 0 To m_ImageList.Images.Count - 1
                    ListView_Pic.Items.Add(g_Graph_NamePlate((PageNo - 1) * PAGEITEMS + i).GraphID, i)
                Next
            ' An unknown type leaves the list empty and returns before the labels and paging
            ' buttons are touched.
            Case Else
                Exit Sub
        End Select
        ' Shows the totals held on the form. After a delete or purge these are the values
        ' PicPagination just recounted.
        Label_pageinfo.Text = "（总共" & CStr(m_TotalPage) & "页,当前为第" & CStr(m_CurrentPage) & "页）"     '修改pageinfo显示页数信息
        Label_Count.Text = "总图片数量：" & CStr(m_TotalPic)
        ' Both buttons are enabled first. Next is then turned off on the last page and previous on
        ' page 1, so with a single page both end up disabled. The paging handlers rely on this to
        ' keep the page inside its range.
        Button_LastPage.Enabled = True
        Button_nextpage.Enabled = True
        If m_CurrentPage = m_TotalPage Then
            Button_nextpage.Enabled = False
        Else
            Button_LastPage.Enabled = True
        End If
        If m_CurrentPage = 1 Then
            Button_LastPage.Enabled = False
        Else
            Button_LastPage.Enabled = True
        End If
    End Sub
    '**********************************************
    Private Sub Button_Cancel_Click(sender As Object, e As EventArgs) Handles Button_Cancel.Click
        ' Cancel leaves m_SelectedPicID and m_SelectedPicFile unset for the caller.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' 建构函数
    ''' </summary>
    ''' <param name="GraphType">图片类型：1-实景图(Photo)，2-接线图(Wiring)，3-安装图(Drawing)，4-原理图(Schematic)，5-铭牌(NamePlate)</param>
    ''' <param name="GraphSize">指定的图片显示尺寸</param>
    Sub New(ByVal GraphType As Integer, ByVal GraphSize As Size)
        InitializeComponent()
        ' Only stores the inputs. Nothing is queried until Load runs.
        m_GraphType = GraphType
        m_GraphSize = GraphSize
        ' Purge-all is shown only for photo and drawing types, 1 and 3, whose purge queries in
        ' Button_DelAll_Click spare the reserved ID 0.
        If (m_GraphType = 2) Or (m_GraphType = 4) Or (m_GraphType = 5) Then
            Me.Button_DelAll.Visible = False
        End If
    End Sub
    '***********************************************
    Private Sub ListView_Pic_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListView_Pic.MouseDoubleClick

        ' A double-click on empty space leaves nothing selected and is ignored. Otherwise it does
        ' exactly what the OK button does.
        If ListView_Pic.SelectedItems.Count = 0 Then Exit Sub
        m_SelectedPicID = ListView_Pic.SelectedItems.Item(0).Text
        ' The selected index is also the image index, and the key at that position is the file
        ' path that SetGraphToImagelist assigned.
        m_SelectedPicFile = m_ImageList.Images.Keys(ListView_Pic.SelectedIndices.Item(0))
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    '''<summary>
    '''下面这段代码用于只在正常图形右键才显示删除和更改图标，否则隐藏，这样可以防止用户更改默认无图片的照片。
    '''</summary>
    Private Sub ListView_Pic_MouseUp(sender As Object, e As MouseEventArgs) Handles ListView_Pic.MouseUp
        ' The delete, change, change-ID and view handlers read SelectedItems(0) without checking.
        ' Their menu items are shown only when the release point is over an item, and hidden when
        ' it is over blank space.
        If Not ListView_Pic.GetItemAt(e.X, e.Y) Is Nothing Then
            ToolStripMenuItem_del.Visible = True
            ToolStripMenuItem_change.Visible = True
            ToolStripMenuItem_ChangeID.Visible = True
            ToolStripMenuItem_ViewDesc.Visible = True
        Else
            ToolStripMenuItem_del.Visible = False
            ToolStripMenuItem_change.Visible = False
            ToolStripMenuItem_ChangeID.Visible = False
            ToolStripMenuItem_ViewDesc.Visible = False
        End If
    End Sub

    Private Sub ListView_Pic_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_Pic.SelectedIndexChanged
        ' OK follows the selection. An empty selection after clearing or removing items turns it
        ' off again.
        If ListView_Pic.SelectedItems.Count = 0 Then
            Button_YES.Enabled = False
        Else
            Button_YES.Enabled = True
        End If
    End Sub
    '***********************************************
    Private Sub Button_YES_Click(sender As Object, e As EventArgs) Handles Button_YES.Click
        m_SelectedPicID = ListView_Pic.SelectedItems.Item(0).Text
        m_SelectedPicFile = m_ImageList.Images.Keys(ListView_Pic.SelectedIndices.Item(0))
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    '''<summary>图形选择时，选择了一个新图，将该新图文件名写入全局变量中对应的图片文件名。</summary>
    Private Sub SetGraphFileToGlabal(ByVal PicID As Integer, ByVal PicFile As String)
        Dim j As Integer
        Select Case m_GraphType
            Case 1                  '1-实景图，2-接线图，3-安装图，4-原理图，5-铭牌
                ' A category that was never paginated has no cache to update.
                If IsNothing(g_Graph_Photo) Then Exit Sub
                For j = 0 To g_Graph_Photo.GetUpperBound(0)
                    If g_Graph_Photo(j).GraphID = PicID Then
                        g_Graph_Photo(j).GraphFile = PicFile
                        Exit Sub
                    End If
                Next
            Case 2
                If IsNothing(g_Graph_Wiring) Then Exit Sub
                For j = 0 To g_Graph_Wiring.GetUpperBound(0)
                    If g_Graph_Wiring(j).GraphID = PicID Then
                        g_Graph_Wiring(j).GraphFile = PicFile
                        Exit Sub
                    End If
                Next
            Case 3
                If IsNothing(g_Graph_Drawing) Then Exit Sub
                For j = 0 To g_Graph_Drawing.GetUpperBound(0)
                    If g_Graph_Drawing(j).GraphID = PicID Then
                        g_Graph_Drawing(j).GraphFile = PicFile
                        Exit Sub
                    End If
                Next
            Case 4
                If IsNothing(g_Graph_Schematic) Then Exit Sub
                For j = 0 To g_Graph_Schematic.GetUpperBound(0)
                    If g_Graph_Schematic(j).GraphID = PicID Then
                        g_Graph_Schematic(j).GraphFile = PicFile
                        Exit Sub
                    End If
                Next
            Case 5
                If IsNothing(g_Graph_NamePlate) Then Exit Sub
                For j = 0 To g_Graph_NamePlate.GetUpperBound(0)
                    If g_Graph_NamePlate(j).GraphID = PicID Then
                        g_Graph_NamePlate(j).GraphFile = PicFile
                        Exit Sub
                    End If
                Next
        End Select
    End Sub
    '''<summary>获取指定图类型的图片总数和总页数，并按总数重新分配全局图片数组和各页的加载标志</summary>
    Public Sub PicPagination(ByVal GraphType As Integer)
        '------------获取总数的SQL-------------
        Dim SQLGetTotalNo As String
        Dim pl_cmd As New System.Text.StringBuilder(100000)
        Dim pl_OriginalData As New System.Text.StringBuilder(4000)

        ' Each case counts the rows of its table and reallocates that category's cache to exactly
        ' that many entries. It then derives the page count by rounding up, and resizes and clears
        ' the per-page loaded flags. It also updates m_TotalPic and m_TotalPage, which the labels
        ' and paging use.
        Select Case GraphType
            Case 1
                '************取结果集合******************
                SQLGetTotalNo = "select COUNT(*) from FanPhotolib"
                ' The count comes back as text in pl_cmd and is converted to Integer when assigned
                ' on the next line.
                Class_MZProduct.EXEC_CMD(GetData, SQLGetTotalNo, pl_cmd, pl_OriginalData)
                m_TotalPic = pl_cmd.ToString()
                ' ReDim without Preserve discards every cached record, which is why all page flags
                ' are cleared below. With zero pictures the upper bound is -1 and the array is
                ' left empty.
                ReDim g_Graph_Photo(m_TotalPic - 1)
                ' Rounds up to whole pages. 100 pictures give 100/50 = 2 pages, 120 give
                ' Int(2.4)+1 = 3, and 0 gives 0 pages with an empty flag array.
                If m_TotalPic Mod PAGEITEMS = 0 Then
                    m_TotalPage = m_TotalPic / PAGEITEMS
                Else
                    m_TotalPage = Int(m_TotalPic / PAGEITEMS) + 1
                End If
                ReDim g_Graph_Photo_PageLoad(m_TotalPage - 1)
                ' Clearing leaves every flag False, so each page is fetched again from the
                ' database on its next load.
                Array.Clear(g_Graph_Photo_PageLoad, 0, g_Graph_Photo_PageLoad.Length)

            Case 2
                SQLGetTotalNo = "select COUNT(*) from WiringLib"
                Class_MZProduct.EXEC_CMD(GetData, SQLGetTotalNo, pl_cmd, pl_OriginalData)
                m_TotalPic = pl_cmd.ToString()
                ReDim g_Graph_Wiring(m_TotalPic - 1)
                If m_TotalPic Mod PAGEITEMS = 0 Then
                    m_TotalPage = m_TotalPic / PAGEITEMS
                Else
                    m_TotalPage = Int(m_TotalPic / PAGEITEMS) + 1
                End If
                ' With or without Preserve, the Array.Clear that follows leaves every flag False,
                ' which matches the freshly reallocated cache above.
                ReDim Preserve g_Graph_Wiring_PageLoad(m_TotalPage - 1)
                Array.Clear(g_Graph_Wiring_PageLoad, 0, g_Graph_Wiring_PageLoad.Length)
            Case 3
                SQLGetTotalNo = "select COUNT(*) from FanDrawinglib"
                Class_MZProduct.EXEC_CMD(GetData, SQLGetTotalNo, pl_cmd, pl_OriginalData)
                m_TotalPic = pl_cmd.ToString()
                ReDim g_Graph_Drawing(m_TotalPic - 1)
                If m_TotalPic Mod PAGEITEMS = 0 Then
                    m_TotalPage = m_TotalPic / PAGEITEMS
                Else
                    m_TotalPage = Int(m_TotalPic / PAGEITEMS) + 1
                End If
                ReDim Preserve g_Graph_Drawing_PageLoad(m_TotalPage - 1)
                Array.Clear(g_Graph_Drawing_PageLoad, 0, g_Graph_Drawing_PageLoad.Length)
            Case 4
                SQLGetTotalNo = "select COUNT(*) from Schematiclib"
                Class_MZProduct.EXEC_CMD(GetData, SQLGetTotalNo, pl_cmd, pl_OriginalData)
                m_TotalPic = pl_cmd.ToString()
                ReDim g_Graph_Schematic(m_TotalPic - 1)
                If m_TotalPic Mod PAGEITEMS = 0 Then
                    m_TotalPage = m_TotalPic / PAGEITEMS
                Else
                    m_TotalPage = Int(m_TotalPic / PAGEITEMS) + 1
                End If
                ReDim Preserve g_Graph_Schematic_PageLoad(m_TotalPage - 1)
                Array.Clear(g_Graph_Schematic_PageLoad, 0, g_Graph_Schematic_PageLoad.Length)
            Case 5
                SQLGetTotalNo = "select COUNT(*) from NamePlatelib"
                Class_MZProduct.EXEC_CMD(GetData, SQLGetTotalNo, pl_cmd, pl_OriginalData)
                m_TotalPic = pl_cmd.ToString()
                ReDim g_Graph_NamePlate(m_TotalPic - 1)
                If m_TotalPic Mod PAGEITEMS = 0 Then
                    m_TotalPage = m_TotalPic / PAGEITEMS
                Else
                    m_TotalPage = Int(m_TotalPic / PAGEITEMS) + 1
                End If
                ReDim Preserve g_Graph_NamePlate_PageLoad(m_TotalPage - 1)
                Array.Clear(g_Graph_NamePlate_PageLoad, 0, g_Graph_NamePlate_PageLoad.Length)
        End Select
    End Sub

    '***********************************************
    ''' <summary>
    ''' 将指定页码的数据从数据库中读到系统全局图片变量中
    ''' </summary>
    ''' <param name="GraphType">1-实景图，2-接线图，3-安装图，4-原理图，5-铭牌</param>
    ''' <param name="PageNo">要从数据库中读入的数据页码</param>
    Public Sub GetGraphToGlobal(ByVal GraphType As Integer, ByVal PageNo As Integer)
        Dim SQLcmd As String            '查询指定页码的SQL命令字符串
        Dim FindCmd As String           '查询指定页码的关联图片二进制的SQL命令字符串
        Dim CmdbySemilocon() As String              '通过分号拆分记录的字符串数组
        Dim IntvSQLcmd As Integer               '记录返回的SQL查询结果记录数
        Dim GraphTypeName As String     '图片类别名称
        Dim pl_cmd As New System.Text.StringBuilder(100000)
        Dim pl_OriginalData As New System.Text.StringBuilder(4000)

        '读入字符串为：1#测试数据1;2#测试数据2;3#测试数据3
        '先按分号拆分为记录：1#测试数据1
        '再按井号拆分为：ID和描述

        SQLcmd = ""
        FindCmd = ""
        GraphTypeName = ""
        Select Case GraphType
            Case 1              '1-实景图，2-接线图，3-安装图，4-原理图，5-铭牌
                ' Counting first makes sure the cache array and flag array are sized before this
                ' page writes into them. A form that already holds a nonzero total skips the COUNT
                ' query.
                If m_TotalPage = 0 Then
                    PicPagination(GraphType)                        '首次调用时获取指定图类型的图片总数和总页数
                End If
                ' LIMIT and OFFSET pick the page's slice in the table's row order: page 3 skips
                ' 100 rows and takes up to 50. The slice has to line up with the cache offsets
                ' used below.
                SQLcmd = "select [PhotoID],[PhotoDesc] from FanPhotolib LIMIT " + CStr(PAGEITEMS) + " OFFSET " + CStr((PageNo - 1) * PAGEITEMS)
                ' The picture's ID is appended to this text for each record to form the
                ' per-picture query.
                FindCmd = "select [PhotoData] from FanPhotolib where [PhotoID]="
                GraphTypeName = "Photo"
                Dim PicID() As String
                Dim PicDesc() As String

                '************取结果集合******************
                IntvSQLcmd = Class_MZProduct.EXEC_CMD(GetData, SQLcmd, pl_cmd, pl_OriginalData)    '取结果集合
                If IntvSQLcmd > 0 Then
                    ' Records are separated by ';' and each has the form ID#description. Only the
                    ' text between the first and any second '#' is kept as the description, and a
                    ' record without '#' throws when element 1 is read.
                    CmdbySemilocon = Split(pl_cmd.ToString(), ";")
                    ReDim PicID(CmdbySemilocon.GetUpperBound(0))
                    ReDim PicDesc(CmdbySemilocon.GetUpperBound(0))
                    For GraphID = 0 To CmdbySemilocon.GetUpperBound(0)
                        PicID(GraphID) = Split(CmdbySemilocon(GraphID), "#")(0)
                        PicDesc(GraphID) = Split(CmdbySemilocon(GraphID), "#")(1)
                        ' pl_cmd is reused: it is emptied and preloaded with the ID before the
                        ' mode-4 call, and afterwards its text is stored as the record's file
                        ' name.
                        pl_cmd.Clear()
                        pl_cmd.Append(PicID(GraphID))
                        ' A negative return leaves that slot with its default values while the
                        ' loop moves on to the next record.
                        If Class_MZProduct.EXEC_CMD(4, FindCmd + PicID(GraphID), pl_cmd, pl_OriginalData) >= 0 Then
                            ' The cache index is the page offset plus the row position, so page 2,
                            ' row 7 lands at index 57. The slot must exist, which means the page's
                            ' rows must fit inside the count PicPagination took.
                            g_Graph_Photo((PageNo - 1) * PAGEITEMS + GraphID).GraphID = PicID(GraphID)
                            g_Graph_Photo((PageNo - 1) * PAGEITEMS + GraphID).GraphDesc = PicDesc(GraphID)
                            g_Graph_Photo((PageNo - 1) * PAGEITEMS + GraphID).GraphFile = pl_cmd.ToString()
                        End If
                    Next
                    ' The flag is set once the whole page has been processed, even if some records
                    ' failed the data query.
                    g_Graph_Photo_PageLoad(PageNo - 1) = True
                End If
            ' Cases 2 to 5 repeat the photo steps with their own table, columns, cached array and
            ' flags.
            Case 2
                If m_TotalPage = 0 Then
                    PicPagination(GraphType)                        '首次调用时获取指定图类型的图片总数和总页数
                End If
                SQLcmd = "select [WiringID],[WiringDesc] from WiringLib LIMIT " + CStr(PAGEITEMS) + " OFFSET " + CStr((PageNo - 1) * PAGEITEMS)
                FindCmd = "select [WiringData] from WiringLib where [WiringID]="
                GraphTypeName = "Wiring"
                Dim PicID() As String
                Dim PicDesc() As String

                '************取结果集合******************
                IntvSQLcmd = Class_MZProduct.EXEC_CMD(GetData, SQLcmd, pl_cmd, pl_OriginalData)    '取结果集合
                If IntvSQLcmd > 0 Then
                    CmdbySemilocon = Split(pl_cmd.ToString(), ";")
                    ReDim PicID(CmdbySemilocon.GetUpperBound(0))
                    ReDim PicDesc(CmdbySemilocon.GetUpperBound(0))
                    For GraphID = 0 To CmdbySemilocon.GetUpperBound(0)
                        PicID(GraphID) = Split(CmdbySemilocon(GraphID), "#")(0)
                        PicDesc(GraphID) = Split(CmdbySemilocon(GraphID), "#")(1)
                        pl_cmd.Clear()
                        pl_cmd.Append(PicID(GraphID))
                        If Class_MZProduct.EXEC_CMD(4, FindCmd + PicID(GraphID), pl_cmd, pl_OriginalData) >= 0 Then
                            g_Graph_Wiring((PageNo - 1) * PAGEITEMS + GraphID).GraphID = PicID(GraphID)
                            g_Graph_Wiring((PageNo - 1) * PAGEITEMS + GraphID).GraphDesc = PicDesc(GraphID)
                            g_Graph_Wiring((PageNo - 1) * PAGEITEMS + GraphID).GraphFile = pl_cmd.ToString()
                        End If
                    Next
                    g_Graph_Wiring_PageLoad(PageNo - 1) = True
                End If
            Case 3
                If m_TotalPage = 0 Then
                    PicPagination(GraphType)                        '首次调用时获取指定图类型的图片总数和总页数
                End If
                SQLcmd = "select [DrawingID],[DrawingDesc] from FanDrawinglib LIMIT " + CStr(PAGEITEMS) + " OFFSET " + CStr((PageNo - 1) * PAGEITEMS)
                FindCmd = "select [DrawingData] from FanDrawinglib where [DrawingID]="
                GraphTypeName = "Drawing"
                Dim PicID() As String
                Dim PicDesc() As String

                '************取结果集合******************
                IntvSQLcmd = Class_MZProduct.EXEC_CMD(GetData, SQLcmd, pl_cmd, pl_OriginalData)    '取结果集合
                If IntvSQLcmd > 0 Then
                    CmdbySemilocon = Split(pl_cmd.ToString(), ";")
                    ReDim PicID(CmdbySemilocon.GetUpperBound(0))
                    ReDim PicDesc(CmdbySemilocon.GetUpperBound(0))
                    For GraphID = 0 To CmdbySemilocon.GetUpperBound(0)
                        PicID(GraphID) = Split(CmdbySemilocon(GraphID), "#")(0)
                        PicDesc(GraphID) = Split(CmdbySemilocon(GraphID), "#")(1)
                        pl_cmd.Clear()
                        pl_cmd.Append(PicID(GraphID))
                        If Class_MZProduct.EXEC_CMD(4, FindCmd + PicID(GraphID), pl_cmd, pl_OriginalData) >= 0 Then
                            g_Graph_Drawing((PageNo - 1) * PAGEITEMS + GraphID).GraphID = PicID(GraphID)
                            g_Graph_Drawing((PageNo - 1) * PAGEITEMS + GraphID).GraphDesc = PicDesc(GraphID)
                            g_Graph_Drawing((PageNo - 1) * PAGEITEMS + GraphID).GraphFile = pl_cmd.ToString()
                        End If
                    Next
                    g_Graph_Drawing_PageLoad(PageNo - 1) = True
                End If
            Case 4
                If m_TotalPage = 0 Then
                    PicPagination(GraphType)                        '首次调用时获取指定图类型的图片总数和总页数
                End If
                SQLcmd = "select [SchematicID],[SchematicDesc] from Schematiclib LIMIT " + CStr(PAGEITEMS) + " OFFSET " + CStr((PageNo - 1) * PAGEITEMS)
                FindCmd = "select [SchematicData] from Schematiclib where [SchematicID]="
                GraphTypeName = "Schematic"
                Dim PicID() As String
                Dim PicDesc() As String

                '************取结果集合******************
                IntvSQLcmd = Class_MZProduct.EXEC_CMD(GetData, SQLcmd, pl_cmd, pl_OriginalData)    '取结果集合
                If IntvSQLcmd > 0 Then
                    CmdbySemilocon = Split(pl_cmd.ToString(), ";")
                    ReDim PicID(CmdbySemilocon.GetUpperBound(0))
                    ReDim PicDesc(CmdbySemilocon.GetUpperBound(0))
                    For GraphID = 0 To CmdbySemilocon.GetUpperBound(0)
                        PicID(GraphID) = Split(CmdbySemilocon(GraphID), "#")(0)
                        PicDesc(GraphID) = Split(CmdbySemilocon(GraphID), "#")(1)
                        pl_cmd.Clear()
                        pl_cmd.Append(PicID(GraphID))
                        If Class_MZProduct.EXEC_CMD(4, FindCmd + PicID(GraphID), pl_cmd, pl_OriginalData) >= 0 Then
                            g_Graph_Schematic((PageNo - 1) * PAGEITEMS + GraphID).GraphID = PicID(GraphID)
                            g_Graph_Schematic((PageNo - 1) * PAGEITEMS + GraphID).GraphDesc = PicDesc(GraphID)
                            g_Graph_Schematic((PageNo - 1) * PAGEITEMS + GraphID).GraphFile = pl_cmd.ToString()
                        End If
                    Next
                    g_Graph_Schematic_PageLoad(PageNo - 1) = True
                End If
            Case 5
                If m_TotalPage = 0 Then
                    PicPagination(GraphType)                        '首次调用时获取指定图类型的图片总数和总页数
                End If
                SQLcmd = "select [NamePlateID],[NamePlateDesc] from NamePlatelib LIMIT " + CStr(PAGEITEMS) + " OFFSET " + CStr((PageNo - 1) * PAGEITEMS)
                FindCmd = "select [NamePlateData] from NamePlatelib where [NamePlateID]="
                GraphTypeName = "NamePlate"
                Dim PicID() As String
                Dim PicDesc() As String

                '************取结果集合******************
                IntvSQLcmd = Class_MZProduct.EXEC_CMD(GetData, SQLcmd, pl_cmd, pl_OriginalData)    '取结果集合
                If IntvSQLcmd > 0 Then
                    CmdbySemilocon = Split(pl_cmd.ToString(), ";")
                    ReDim PicID(CmdbySemilocon.GetUpperBound(0))
                    ReDim PicDesc(CmdbySemilocon.GetUpperBound(0))
                    For GraphID = 0 To CmdbySemilocon.GetUpperBound(0)
                        PicID(GraphID) = Split(CmdbySemilocon(GraphID), "#")(0)
                        PicDesc(GraphID) = Split(CmdbySemilocon(GraphID), "#")(1)
                        pl_cmd.Clear()
                        pl_cmd.Append(PicID(GraphID))
                        If Class_MZProduct.EXEC_CMD(4, FindCmd + PicID(GraphID), pl_cmd, pl_OriginalData) >= 0 Then
                            g_Graph_NamePlate((PageNo - 1) * PAGEITEMS + GraphID).GraphID = PicID(GraphID)
                            g_Graph_NamePlate((PageNo - 1) * PAGEITEMS + GraphID).GraphDesc = PicDesc(GraphID)
                            g_Graph_NamePlate((PageNo - 1) * PAGEITEMS + GraphID).GraphFile = pl_cmd.ToString()
                        End If
                    Next
                    g_Graph_NamePlate_PageLoad(PageNo - 1) = True
                End If
        End Select
    End Sub
    '''<summary>将指定图片类型和ImageSize和指定的页数的ImageList数据源装载到m_Imagelist对象中，调用之前请先调用PicPagination和GetGraphToGlobal</summary>
    '''<param name="GraphType">图片类型：1为实景图，2为接线图，3为安装图，4为原理图，5为铭牌</param>
    '''<param name="ImageSize">指定的图片显示尺寸</param>
    '''<param name="PageNo">指定要装载的图片页数</param> 
    Public Sub SetGraphToImagelist(ByVal GraphType As Integer, ByVal ImageSize As Size, ByVal PageNo As Integer)
        Dim i As Integer
        Dim istart As Integer = 0
        Dim iend As Integer = 0
        m_ImageList.Dispose()           '先删除原有的图片列表
        ' Every thumbnail added below is scaled to this size.
        m_ImageList.ImageSize = ImageSize   '根据传入参数对该图片库设定指定尺寸的图片
        ' Page bounds: page 3 gives istart 100 and iend 149 before clipping.
        istart = (PageNo - 1) * PAGEITEMS
        iend = istart + PAGEITEMS - 1
        ' Emptying first keeps this page's images indexed from 0, matching the ListView item
        ' indexes built afterwards.
        m_ImageList.Images.Clear()              '清空原有的ImageList里所有的Images
        Select Case GraphType
            Case 1
                ' The last page is clipped to the cache: with 120 pictures page 3 runs from 100 to
                ' 119, giving 20 thumbnails.
                If iend > g_Graph_Photo.GetUpperBound(0) Then iend = g_Graph_Photo.GetUpperBound(0)
                For i = istart To iend
                    Try
                        ' EMF records get the bundled EMF resource as their thumbnail instead of
                        ' being decoded. Their key is still their own file path.
                        If Class_Function.GetImgFormat(g_Graph_Photo(i).GraphFile) = "EMF" Then
                            m_ImageList.Images.Add(My.Resources.EMF)
                        Else
                            ' Copying into a new Bitmap lets the Using block dispose the loaded
                            ' image. The source file is then no longer held open by Image.FromFile
                            ' while the thumbnail is in use.
                            Using FileImage As Image = Image.FromFile(g_Graph_Photo(i).GraphFile)
                                m_ImageList.Images.Add(New Bitmap(FileImage))
                            End Using
                        End If
                        ' The key at position i - istart is the record's file path. The OK and
                        ' double-click handlers read it back as m_SelectedPicFile.
                        m_ImageList.Images.SetKeyName(i - istart, g_Graph_Photo(i).GraphFile)
                    Catch ex As Exception
                        ' A failure is reported to the user and the loop carries on with the next
                        ' record.
                        MsgBox(ex.Message)
                        ' If the failure came before anything was added, a 1x1 blank keyed with
                        ' the file path fills the slot so later images keep their positions. If
                        ' the image was added and only naming failed, the count is already past
                        ' the slot and nothing more is added.
                        If m_ImageList.Images.Count = i - istart Then m_ImageList.Images.Add(g_Graph_Photo(i).GraphFile, New Bitmap(1, 1))
                    End Try
                Next
            Case 2
                ' Cases 2 to 5 repeat the photo logic on their own cached arrays.
                If iend > g_Graph_Wiring.GetUpperBound(0) Then iend = g_Graph_Wiring.GetUpperBound(0)
                For i = istart To iend
                    Try
                        If Class_Function.GetImgFormat(g_Graph_Wiring(i).GraphFile) = "EMF" Then
                            m_ImageList.Images.Add(My.Resources.EMF)
                        Else
                            Using FileImage As Image = Image.FromFile(g_Graph_Wiring(i).GraphFile)
                                m_ImageList.Images.Add(New Bitmap(FileImage))
                            End Using
                        End If
                        m_ImageList.Images.SetKeyName(i - istart, g_Graph_Wiring(i).GraphFile)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        If m_ImageList.Images.Count = i - istart Then m_ImageList.Images.Add(g_Graph_Wiring(i).GraphFile, New Bitmap(1, 1))
                    End Try
                Next
            Case 3
                If iend > g_Graph_Drawing.GetUpperBound(0) Then iend = g_Graph_Drawing.GetUpperBound(0)
                For i = istart To iend
                    Try
                        If Class_Function.GetImgFormat(g_Graph_Drawing(i).GraphFile) = "EMF" Then
                            m_ImageList.Images.Add(My.Resources.EMF)
                        Else
                            Using FileImage As Image = Image.FromFile(g_Graph_Drawing(i).GraphFile)
                                m_ImageList.Images.Add(New Bitmap(FileImage))
                            End Using
                        End If
                        m_ImageList.Images.SetKeyName(i - istart, g_Graph_Drawing(i).GraphFile)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        If m_ImageList.Images.Count = i - istart Then m_ImageList.Images.Add(g_Graph_Drawing(i).GraphFile, New Bitmap(1, 1))
                    End Try
                Next
            Case 4
                If iend > g_Graph_Schematic.GetUpperBound(0) Then iend = g_Graph_Schematic.GetUpperBound(0)
                For i = istart To iend
                    Try
                        If Class_Function.GetImgFormat(g_Graph_Schematic(i).GraphFile) = "EMF" Then
                            m_ImageList.Images.Add(My.Resources.EMF)
                        Else
                            Using FileImage As Image = Image.FromFile(g_Graph_Schematic(i).GraphFile)
                                m_ImageList.Images.Add(New Bitmap(FileImage))
                            End Using
                        End If
                        m_ImageList.Images.SetKeyName(i - istart, g_Graph_Schematic(i).GraphFile)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        If m_ImageList.Images.Count = i - istart Then m_ImageList.Images.Add(g_Graph_Schematic(i).GraphFile, New Bitmap(1, 1))
                    End Try
                Next
            Case 5
                If iend > g_Graph_NamePlate.GetUpperBound(0) Then iend = g_Graph_NamePlate.GetUpperBound(0)
                For i = istart To iend
                    Try
                        If Class_Function.GetImgFormat(g_Graph_NamePlate(i).GraphFile) = "EMF" Then
                            m_ImageList.Images.Add(My.Resources.EMF)
                        Else
                            Using FileImage As Image = Image.FromFile(g_Graph_NamePlate(i).GraphFile)
                                m_ImageList.Images.Add(New Bitmap(FileImage))
                            End Using
                        End If
                        m_ImageList.Images.SetKeyName(i - istart, g_Graph_NamePlate(i).GraphFile)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        If m_ImageList.Images.Count = i - istart Then m_ImageList.Images.Add(g_Graph_NamePlate(i).GraphFile, New Bitmap(1, 1))
                    End Try
                Next
        End Select

    End Sub
    '''<summary>控制图形放大，每按一次边长增加50像素，到最大的256*256为止</summary>
    Private Sub Button_ZoomOut_Click(sender As Object, e As EventArgs) Handles Button_ZoomOut.Click
        Dim CurrentSize As New Size(0, 0)
        Dim NextSize As New Size(0, 0)

        ' Starts from the image list's current size, so clicks build on each other: 64 becomes
        ' 114, 164, 214, then 256, because 264 is not below 256.
        CurrentSize = m_ImageList.ImageSize
        If (CurrentSize.Height + PAGEITEMS) < 256 Then
            NextSize.Height = CurrentSize.Height + PAGEITEMS
        Else
            NextSize.Height = 256
        End If
        If (CurrentSize.Width + PAGEITEMS) < 256 Then
            NextSize.Width = CurrentSize.Width + PAGEITEMS
        Else
            NextSize.Width = 256
        End If

        ' The new size reaches the image list only through the reload below.
        m_GraphSize = NextSize
        ListView_Pic.Items.Clear()
        LoadGraphToListView(m_CurrentPage)                      '重新装载当前页码数据
        ' At 256 by 256 this button disables itself. Otherwise the shrink button is re-enabled,
        ' undoing any disable left over from reaching the 20 floor.
        If NextSize.Height = 256 And NextSize.Width = 256 Then
            Button_ZoomOut.Enabled = False
        Else
            Button_ZoomIn.Enabled = True
        End If
    End Sub
    '''<summary>控制图形缩小，每按一次边长减少50像素，到最小的20*20为止</summary>
    Private Sub Button_ZoomIn_Click(sender As Object, e As EventArgs) Handles Button_ZoomIn.Click
        Dim CurrentSize As New Size(0, 0)
        Dim NextSize As New Size(0, 0)

        ' Steps down by 50 with a floor of 20 on each side: 114 becomes 64, then 20, because 14 is
        ' not above 20.
        CurrentSize = m_ImageList.ImageSize
        If (CurrentSize.Height - PAGEITEMS) > (20 * 1) Then
            NextSize.Height = CurrentSize.Height - PAGEITEMS
        Else
            NextSize.Height = 20 * 1
        End If
        If (CurrentSize.Width - PAGEITEMS) > (20 * 1) Then
            NextSize.Width = CurrentSize.Width - PAGEITEMS
        Else
            NextSize.Width = 20 * 1
        End If

        m_GraphSize = NextSize
        ListView_Pic.Items.Clear()
        LoadGraphToListView(m_CurrentPage)                      '重新装载当前页码数据

        ' At 20 by 20 this button disables itself. Otherwise the enlarge button is re-enabled.
        If NextSize.Height = 20 * 1 And NextSize.Width = 20 * 1 Then
            Button_ZoomIn.Enabled = False
        Else
            Button_ZoomOut.Enabled = True
        End If
    End Sub
    '''<summary>删除某一个产品图形，删除前会判断有多少个产品与该图相关联，如删除了该图形ID则其他产品会显示No Photo。</summary>
    Private Sub ToolStripMenuItem_del_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_del.Click
        Dim SQLcmd As String = ""
        Dim pl_cmd As New System.Text.StringBuilder(40000)
        Dim pl_OriginalData As New System.Text.StringBuilder(4000)
        Dim PictureID As String = ""

        ' The menu item is shown only over an item, so one is taken as selected here.
        PictureID = ListView_Pic.SelectedItems.Item(0).Text
        ' ID 0 is the placeholder that products are repointed to after a delete, so it can never
        ' be deleted itself.
        If PictureID = "0" Then
            MsgBox("该图片不允许被删除")
            Exit Sub
        End If
        Select Case m_GraphType
            Case 1              '1-实景图，2-接线图，3-安装图，4-原理图，5-铭牌
                ' Products using this picture are looked up first. A positive return means at
                ' least one is linked, and the returned text is shown in the confirmation.
                SQLcmd = "select [ProductName] from FanInfo where [PhotoID]=" + PictureID
                If Class_MZProduct.EXEC_CMD(GetData, SQLcmd, pl_cmd, pl_OriginalData) > 0 Then
                    ' DefaultButton2 makes Cancel the default, so pressing Enter does not delete.
                    If MsgBox("该图片关联的产品型号有：" + pl_cmd.ToString() + vbCrLf + "你确定要删除吗？", vbOKCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
                        SQLcmd = "Delete from FanPhotoLib where [PhotoID]=" + PictureID
                        If Class_MZProduct.EXEC_CMD(1, SQLcmd, pl_cmd, pl_OriginalData) >= 0 Then
                            Try
                                ' The image goes before the list item because both removals read
                                ' SelectedIndices(0), which is gone once the selected item is
                                ' removed.
                                m_ImageList.Images.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                                ListView_Pic.Items.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                                ' Recounting reallocates the cache and clears every page flag, so
                                ' the reload at the end reads the page fresh from the database.
                                PicPagination(m_GraphType)                        '重新获取指定图类型的图片总数和总页数
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                            ' Products that pointed at the deleted picture are set to the reserved
                            ' ID 0.
                            SQLcmd = "update FanInfo set [PhotoID]=0 where [PhotoID]=" + PictureID
                            Class_MZProduct.EXEC_CMD(1, SQLcmd, pl_cmd, pl_OriginalData)                '以上为执行SQL命令
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    ' With no linked products the photo is deleted without any confirmation.
                    SQLcmd = "Delete from FanPhotoLib where [PhotoID]=" + PictureID
                    If Class_MZProduct.EXEC_CMD(1, SQLcmd, pl_cmd, pl_OriginalData) >= 0 Then
                        Try
                            m_ImageList.Images.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                            ListView_Pic.Items.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                            PicPagination(m_GraphType)                        '重新获取指定图类型的图片总数和总页数
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    Else
                        Exit Sub
                    End If
                End If
            Case 2
                SQLcmd = "select [ProductName] from FanInfo where [WiringID]=" + PictureID
                If Class_MZProduct.EXEC_CMD(GetData, SQLcmd, pl_cmd, pl_OriginalData) > 0 Then
                    If MsgBox("该图片关联的产品型号有：" + pl_cmd.ToString() + vbCrLf + "你确定要删除吗？", vbOKCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
                        SQLcmd = "Delete from WiringLib where [WiringID]=" + PictureID
                        If Class_MZProduct.EXEC_CMD(1, SQLcmd, pl_cmd, pl_OriginalData) >= 0 Then
                            Try
                                m_ImageList.Images.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                                ListView_Pic.Items.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                                PicPagination(m_GraphType)                        '重新获取指定图类型的图片总数和总页数
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                            SQLcmd = "update FanInfo set [WiringID]=0 where [WiringID]=" + PictureID
                            Class_MZProduct.EXEC_CMD(1, SQLcmd, pl_cmd, pl_OriginalData)                '以上为执行SQL命令
                        Else
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    ' For wiring pictures, deleting even an unlinked one needs a confirmation.
                    If MsgBox("删除已导入的接线图可能会导致某些产品型号的规格书出错，请谨慎操作！", vbOKCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
                        SQLcmd = "Delete from WiringLib where [WiringID]=" + PictureID
                        If Class_MZProduct.EXEC_CMD(1, SQLcmd, pl_cmd, pl_OriginalData) >= 0 Then
                            Try
                                m_ImageList.Images.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                                ListView_Pic.Items.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                                PicPagination(m_GraphType)                        '重新获取指定图类型的图片总数和总页数
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                        Else
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If

                End If
            Case 3
                SQLcmd = "select [ProductName] from FanInfo where [DrawingID]=" + PictureID
                If Class_MZProduct.EXEC_CMD(GetData, SQLcmd, pl_cmd, pl_OriginalData) > 0 Then
                    If MsgBox("该图片关联的产品型号有：" + pl_cmd.ToString() + vbCrLf + "你确定要删除吗？", vbOKCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
                        SQLcmd = "Delete from FanDrawingLib where [DrawingID]=" + PictureID
                        If Class_MZProduct.EXEC_CMD(1, SQLcmd, pl_cmd, pl_OriginalData) >= 0 Then
                            Try
                                m_ImageList.Images.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                                ListView_Pic.Items.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                                PicPagination(m_GraphType)                        '重新获取指定图类型的图片总数和总页数
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                            SQLcmd = "update FanInfo set [DrawingID]=0 where [DrawingID]=" + PictureID
                            Class_MZProduct.EXEC_CMD(1, SQLcmd, pl_cmd, pl_OriginalData)                '以上为执行SQL命令
                        Else
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    SQLcmd = "Delete from FanDrawingLib where [DrawingID]=" + PictureID
                    If Class_MZProduct.EXEC_CMD(1, SQLcmd, pl_cmd, pl_OriginalData) >= 0 Then
                        Try
                            m_ImageList.Images.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                            ListView_Pic.Items.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                            PicPagination(m_GraphType)                        '重新获取指定图类型的图片总数和总页数
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    Else
                        Exit Sub
                    End If
                End If
            Case 4
                SQLcmd = "select [ProductName] from FanInfo where [SchematicID]=" + PictureID
                If Class_MZProduct.EXEC_CMD(GetData, SQLcmd, pl_cmd, pl_OriginalData) > 0 Then
                    If MsgBox("该图片关联的产品型号有：" + pl_cmd.ToString() + vbCrLf + "你确定要删除吗？", vbOKCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
                        SQLcmd = "Delete from SchematicLib where [SchematicID]=" + PictureID
                        If Class_MZProduct.EXEC_CMD(1, SQLcmd, pl_cmd, pl_OriginalData) >= 0 Then
                            Try
                                m_ImageList.Images.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                                ListView_Pic.Items.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                                PicPagination(m_GraphType)                        '重新获取指定图类型的图片总数和总页数
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                            SQLcmd = "update FanInfo set [SchematicID]=0 where [SchematicID]=" + PictureID
                            Class_MZProduct.EXEC_CMD(1, SQLcmd, pl_cmd, pl_OriginalData)                '以上为执行SQL命令
                        Else
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    SQLcmd = "Delete from SchematicLib where [SchematicID]=" + PictureID
                    If Class_MZProduct.EXEC_CMD(1, SQLcmd, pl_cmd, pl_OriginalData) >= 0 Then
                        Try
                            m_ImageList.Images.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                            ListView_Pic.Items.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                            PicPagination(m_GraphType)                        '重新获取指定图类型的图片总数和总页数
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    Else
                        Exit Sub
                    End If
                End If
            Case 5
                SQLcmd = "select [ProductName] from FanInfo where [NamePlateID]=" + PictureID
                If Class_MZProduct.EXEC_CMD(GetData, SQLcmd, pl_cmd, pl_OriginalData) > 0 Then
                    If MsgBox("该图片关联的产品型号有：" + pl_cmd.ToString() + vbCrLf + "你确定要删除吗？", vbOKCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
                        SQLcmd = "Delete from NamePlateLib where [NamePlateID]=" + PictureID
                        If Class_MZProduct.EXEC_CMD(1, SQLcmd, pl_cmd, pl_OriginalData) >= 0 Then
                            Try
                                m_ImageList.Images.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                                ListView_Pic.Items.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                                PicPagination(m_GraphType)                        '重新获取指定图类型的图片总数和总页数
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                            SQLcmd = "update FanInfo set [NamePlateID]=0 where [NamePlateID]=" + PictureID
                            Class_MZProduct.EXEC_CMD(1, SQLcmd, pl_cmd, pl_OriginalData)                '以上为执行SQL命令
                        Else
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    SQLcmd = "Delete from NamePlateLib where [NamePlateID]=" + PictureID
                    If Class_MZProduct.EXEC_CMD(1, SQLcmd, pl_cmd, pl_OriginalData) >= 0 Then
                        Try
                            m_ImageList.Images.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                            ListView_Pic.Items.RemoveAt(ListView_Pic.SelectedIndices.Item(0))
                            PicPagination(m_GraphType)                        '重新获取指定图类型的图片总数和总页数
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    Else
                        Exit Sub
                    End If
                End If
        End Select
        ' Deleting can shrink the page count. With 101 pictures on 3 pages and page 3 shown,
        ' dropping to 100 gives 2 pages, so the view moves to page 2. Math.Max keeps it at 1 when
        ' nothing remains.
        If m_CurrentPage > m_TotalPage Then m_CurrentPage = Math.Max(m_TotalPage, 1)
        ' With zero pages nothing is reloaded, so the list keeps whatever the removals above left.
        If m_TotalPage > 0 Then LoadGraphToListView(m_CurrentPage)
    End Sub
    '''<summary>更改某一个产品图形，更改前会判断有多少个产品与该图相关联。</summary>
    Private Sub ToolStripMenuItem_change_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_change.Click
        Dim openFileDialog1 As New OpenFileDialog()
        Dim SQLcmd As String = ""
        Dim pl_cmd As New System.Text.StringBuilder(40000)
        Dim pl_OriginalData As New System.Text.StringBuilder(4000)
        Dim ChangeFilename As String    '定义选择的更改文件名
        Dim ChangeGraphType As Class_MZProduct = New Class_MZProduct
        Dim ChangePicID As Integer      '更改的图片ID号
        Dim ChangeListIndex As Integer  '将要更改图片的集合指针位置

        ' The item text is the GraphID as listed, converted to Integer for the database call and
        ' the cache search.
        ChangePicID = CInt(ListView_Pic.SelectedItems.Item(0).Text)
        ChangeListIndex = ListView_Pic.SelectedIndices(0)   '将要替换的集合指针

        ' ID 0 is protected here for the same reason as in delete.
        If ChangePicID = 0 Then
            MsgBox("该图片不允许更改", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Select Case m_GraphType
            Case 1              '1-实景图，2-接线图，3-安装图，4-原理图，5-铭牌
                SQLcmd = "select [ProductName] from FanInfo where [PhotoID]=" & CStr(ChangePicID)
                If Class_MZProduct.EXEC_CMD(GetData, SQLcmd, pl_cmd, pl_OriginalData) > 0 Then
                    ' Only an explicit Cancel stops the change. With no linked products there is
                    ' no prompt at all.
                    If MsgBox("该图片关联的产品型号有：" + pl_cmd.ToString() + vbCrLf + "你确定要变更吗？如仅需要修改某型号对应图片，请在产品编辑界面选择【新导入图片】", vbOKCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Cancel Then
                        Exit Sub
                    End If
                End If
            Case 2
                SQLcmd = "select [ProductName] from FanInfo where [WiringID]=" & CStr(ChangePicID)
                If Class_MZProduct.EXEC_CMD(GetData, SQLcmd, pl_cmd, pl_OriginalData) > 0 Then
                    If MsgBox("该图片关联的产品型号有：" + pl_cmd.ToString() + vbCrLf + "你确定要变更吗？如仅需要修改某型号对应图片，请在产品编辑界面选择【新导入图片】", vbOKCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Cancel Then
                        Exit Sub
                    End If
                End If
            Case 3
                SQLcmd = "select [ProductName] from FanInfo where [DrawingID]=" & CStr(ChangePicID)
                If Class_MZProduct.EXEC_CMD(GetData, SQLcmd, pl_cmd, pl_OriginalData) > 0 Then
                    If MsgBox("该图片关联的产品型号有：" + pl_cmd.ToString() + vbCrLf + "你确定要变更吗？如仅需要修改某型号对应图片，请在产品编辑界面选择【新导入图片】", vbOKCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Cancel Then
                        Exit Sub
                    End If
                End If
            Case 4
                SQLcmd = "select [ProductName] from FanInfo where [SchematicID]=" & CStr(ChangePicID)
                If Class_MZProduct.EXEC_CMD(GetData, SQLcmd, pl_cmd, pl_OriginalData) > 0 Then
                    If MsgBox("该图片关联的产品型号有：" + pl_cmd.ToString() + vbCrLf + "你确定要变更吗？如仅需要修改某型号对应图片，请在产品编辑界面选择【新导入图片】", vbOKCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Cancel Then
                        Exit Sub
                    End If
                End If
            Case 5
                SQLcmd = "select [ProductName] from FanInfo where [NamePlateID]=" & CStr(ChangePicID)
                If Class_MZProduct.EXEC_CMD(GetData, SQLcmd, pl_cmd, pl_OriginalData) > 0 Then
                    If MsgBox("该图片关联的产品型号有：" + pl_cmd.ToString() + vbCrLf + "你确定要变更吗？如仅需要修改某型号对应图片，请在产品编辑界面选择【新导入图片】", vbOKCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Cancel Then
                        Exit Sub
                    End If
                End If
        End Select

        '接下来是文件导入部分
        openFileDialog1.Filter = "PNG File|*.png"

        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ChangeFilename = openFileDialog1.FileName
            ' The format is read from the file itself, so a non-PNG file that passes the *.png
            ' filter by its name is still refused.
            Dim ImportFileFormat As String = Class_Function.GetImgFormat(ChangeFilename)       '获取图片文件的真实格式

            If ImportFileFormat <> "PNG" Then
                MsgBox("导入失败，导入图形文件格式必须为PNG，而当前指定的图片文件格式为：" + ImportFileFormat)
                Exit Sub
            Else
                ' ChangeGraph receives the category, ID and chosen path. On False the list and
                ' cache are left as they were.
                If Not ChangeGraphType.ChangeGraph(m_GraphType, ChangePicID, ChangeFilename) Then
                    MsgBox("导入失败")
                    Exit Sub
                End If

                ' The page flag stays True, so the reload rebuilds from the cache without a
                ' database read. The new thumbnail comes from the path just written into the
                ' cache.
                ListView_Pic.Items.Clear()
                SetGraphFileToGlabal(ChangePicID, ChangeFilename)   '将更新相关的全局变量
                LoadGraphToListView(m_CurrentPage)
            End If
        End If

    End Sub
    '''<summary>修改ID确定要修改的图形ID，弹出界面由用户输入ID然后修改该图片的ID号。</summary>
    Private Sub ToolStripMenuItem_ChangeID_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_ChangeID.Click
        Dim GraphIDDialog As New Dialog_ChangeGraphID

        ' The dialog gets the old ID and the category. On OK its m_newID holds the ID it accepted.
        GraphIDDialog.m_OldID = ListView_Pic.SelectedItems.Item(0).Text             '将原有ID传入修改ID界面
        GraphIDDialog.m_GraphType = m_GraphType
        If GraphIDDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            '更新Listview控件里的ID
            ListView_Pic.SelectedItems.Item(0).Text = CStr(GraphIDDialog.m_newID)     '将新ID写回列表项

            Select Case m_GraphType
                Case 1              '1-实景图，2-接线图，3-安装图，4-原理图，5-铭牌
                    ' The cached entries still hold the old ID, so every page of this type is
                    ' marked unloaded and re-read on its next load. The page on screen is
                    ' reloaded below.
                    Array.Clear(g_Graph_Photo_PageLoad, 0, g_Graph_Photo_PageLoad.Length)
                Case 2
                    Array.Clear(g_Graph_Wiring_PageLoad, 0, g_Graph_Wiring_PageLoad.Length)
                Case 3
                    Array.Clear(g_Graph_Drawing_PageLoad, 0, g_Graph_Drawing_PageLoad.Length)
                Case 4
                    Array.Clear(g_Graph_Schematic_PageLoad, 0, g_Graph_Schematic_PageLoad.Length)
                Case 5
                    Array.Clear(g_Graph_NamePlate_PageLoad, 0, g_Graph_NamePlate_PageLoad.Length)
            End Select
            ' Because every flag for this category, the current page's included, was cleared, this
            ' reload re-reads the page and rebuilds the item texts from the fresh rows.
            LoadGraphToListView(m_CurrentPage)
        End If
    End Sub

    ''' <summary>
    ''' Opens Form_ViewGraph with the cached file path and description of the selected ID.
    ''' </summary>
    Private Sub ToolStripMenuItem_ViewDesc_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_ViewDesc.Click
        Dim i As Integer
        Dim GraphID As Integer
        Dim ViewDialog As New Form_ViewGraph

        GraphID = CInt(ListView_Pic.SelectedItems.Item(0).Text)
        Select Case m_GraphType
            Case 1              '1-实景图，2-接线图，3-安装图，4-原理图，5-铭牌
                ' A linear search of the whole cached array by ID, where the first match supplies
                ' file and description. If nothing matches, the view dialog opens with those
                ' fields left as they were.
                If Not IsNothing(g_Graph_Photo) Then
                    For i = 0 To g_Graph_Photo.GetUpperBound(0)
                        If g_Graph_Photo(i).GraphID = GraphID Then
                            ViewDialog.m_GraphFile = g_Graph_Photo(i).GraphFile
                            ViewDialog.m_GraphDesc = g_Graph_Photo(i).GraphDesc
                            Exit For
                        End If
                    Next
                End If
            Case 2
                If Not IsNothing(g_Graph_Wiring) Then
                    For i = 0 To g_Graph_Wiring.GetUpperBound(0)
                        If g_Graph_Wiring(i).GraphID = GraphID Then
                            ViewDialog.m_GraphFile = g_Graph_Wiring(i).GraphFile
                            ViewDialog.m_GraphDesc = g_Graph_Wiring(i).GraphDesc
                            Exit For
                        End If
                    Next
                End If
            Case 3
                If Not IsNothing(g_Graph_Drawing) Then
                    For i = 0 To g_Graph_Drawing.GetUpperBound(0)
                        If g_Graph_Drawing(i).GraphID = GraphID Then
                            ViewDialog.m_GraphFile = g_Graph_Drawing(i).GraphFile
                            ViewDialog.m_GraphDesc = g_Graph_Drawing(i).GraphDesc
                            Exit For
                        End If
                    Next
                End If
            Case 4
                If Not IsNothing(g_Graph_Schematic) Then
                    For i = 0 To g_Graph_Schematic.GetUpperBound(0)
                        If g_Graph_Schematic(i).GraphID = GraphID Then
                            ViewDialog.m_GraphFile = g_Graph_Schematic(i).GraphFile
                            ViewDialog.m_GraphDesc = g_Graph_Schematic(i).GraphDesc
                            Exit For
                        End If
                    Next
                End If
            Case 5
                If Not IsNothing(g_Graph_NamePlate) Then
                    For i = 0 To g_Graph_NamePlate.GetUpperBound(0)
                        If g_Graph_NamePlate(i).GraphID = GraphID Then
                            ViewDialog.m_GraphFile = g_Graph_NamePlate(i).GraphFile
                            ViewDialog.m_GraphDesc = g_Graph_NamePlate(i).GraphDesc
                            Exit For
                        End If
                    Next
                End If
        End Select

        ViewDialog.ShowDialog()
    End Sub

    Private Sub Button_LastPage_Click(sender As Object, e As EventArgs) Handles Button_LastPage.Click
        ' The button is disabled on page 1 by LoadGraphToListView, so the page never drops below 1
        ' from here.
        m_CurrentPage = m_CurrentPage - 1
        LoadGraphToListView(m_CurrentPage)
    End Sub

    Private Sub Button_nextpage_Click(sender As Object, e As EventArgs) Handles Button_nextpage.Click
        ' The button is disabled on the last page by LoadGraphToListView, so the page never passes
        ' m_TotalPage from here.
        m_CurrentPage = m_CurrentPage + 1
        LoadGraphToListView(m_CurrentPage)
    End Sub

    Private Sub Button_goto_Click(sender As Object, e As EventArgs) Handles Button_goto.Click
        If TextBox_page.Text = "" Then Exit Sub
        ' Rejects an empty box, pages beyond the total, page 0 and the page already shown. With 3
        ' pages, "4" and "0" do nothing.
        If CInt(TextBox_page.Text) > m_TotalPage Or CInt(TextBox_page.Text) = 0 Or CInt(TextBox_page.Text) = m_CurrentPage Then Exit Sub
        m_CurrentPage = CInt(TextBox_page.Text)
        LoadGraphToListView(m_CurrentPage)
    End Sub

    Private Sub TextBox_page_GotFocus(sender As Object, e As EventArgs) Handles TextBox_page.GotFocus
        ' While the page box has focus, Enter runs goto. When focus leaves, Enter goes back to
        ' next page.
        AcceptButton = Button_goto
    End Sub

    Private Sub TextBox_page_LostFocus(sender As Object, e As EventArgs) Handles TextBox_page.LostFocus
        AcceptButton = Button_nextpage
    End Sub

    ''' <summary>
    ''' Purges pictures that no product references, after showing their IDs and count. It then
    ''' recounts and returns to page 1.
    ''' </summary>
    Private Sub Button_DelAll_Click(sender As Object, e As EventArgs) Handles Button_DelAll.Click
        Dim sql_cmd As System.Text.StringBuilder = New System.Text.StringBuilder(40000)         '记录返回结果
        Dim pl_OriginalData As New System.Text.StringBuilder(4000)
        Dim DelNo As Integer = 0
        Dim SQLcmd As String = ""
        Dim SQLcmd2 As String = ""

        Select Case m_GraphType
            Case 1              '1-实景图，2-接线图，3-安装图，4-原理图，5-铭牌
                ' Selects IDs no product uses, sparing the reserved ID 0. The delete uses the same
                ' filter, so it removes the IDs listed as of when it runs.
                SQLcmd = "select [PhotoID] from FanPhotoLib where [PhotoID]<>0 and [PhotoID] NOT IN(select distinct [PhotoID] from FanInfo)"
                SQLcmd2 = "delete from FanPhotoLib where [PhotoID]<>0 and [PhotoID] NOT IN(select distinct [PhotoID] from FanInfo)"
            Case 2
                ' The wiring, schematic and nameplate filters do not spare ID 0. The constructor
                ' hides this button for those three types.
                SQLcmd = "select [WiringID] from WiringLib where [WiringID] NOT IN(select distinct [WiringID] from FanInfo)"
                SQLcmd2 = "delete from WiringLib where [WiringID] NOT IN(select distinct [WiringID] from FanInfo)"
            Case 3
                SQLcmd = "select [DrawingID] from FanDrawingLib where [DrawingID]<>0 and [DrawingID] NOT IN(select distinct [DrawingID] from FanInfo)"
                SQLcmd2 = "delete from FanDrawingLib where [DrawingID]<>0 and [DrawingID] NOT IN(select distinct [DrawingID] from FanInfo)"
            Case 4
                SQLcmd = "select [SchematicID] from SchematicLib where [SchematicID] NOT IN(select distinct [SchematicID] from FanInfo)"
                SQLcmd2 = "delete from SchematicLib where [SchematicID] NOT IN(select distinct [SchematicID] from FanInfo)"
            Case 5
                SQLcmd = "select [NamePlateID] from NamePlateLib where [NamePlateID] NOT IN(select distinct [NamePlateID] from FanInfo)"
                SQLcmd2 = "delete from NamePlateLib where [NamePlateID] NOT IN(select distinct [NamePlateID] from FanInfo)"
        End Select

        ' The return is used as the number of pictures to purge, and sql_cmd's text supplies their
        ' IDs for the warning.
        DelNo = Class_MZProduct.EXEC_CMD(GetData, SQLcmd, sql_cmd, pl_OriginalData)
        If DelNo > 0 Then
            '如果计划删除的数量大于0，则说明有需要删除的ID，此时提示将要删除的ID并确认
            If MsgBox("以下ID的图片将被删除，且不可恢复，确定吗？" & "(共计" & CStr(DelNo) & "张图片）" & vbLf & "(" + sql_cmd.ToString() + ")", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "警告") = MsgBoxResult.No Then
                Exit Sub
            Else
                Class_MZProduct.EXEC_CMD(1, SQLcmd2, sql_cmd, pl_OriginalData)
                ' The recount reallocates the cache and clears the flags. Then the view returns to
                ' page 1 and reloads it from the database.
                PicPagination(m_GraphType)                        '重新获取指定图类型的图片总数和总页数
                m_CurrentPage = 1
                LoadGraphToListView(m_CurrentPage)
            End If
        Else
            MsgBox("没有需要删除的图片!", MsgBoxStyle.Information)
            Exit Sub
        End If
    End Sub
End Class
