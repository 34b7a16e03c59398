' Keeps an ordered list of Motor objects plus one active motor, and numbers each added motor by
' its position in that list.
Option Strict Off
Imports System.Xml.Serialization

<Serializable()> _
Public Class Motors

    Public Overridable Property ActiveMotor() As Motor
        Get
            Return _ActiveMotor
        End Get
        Set(ByVal value As Motor)
            _ActiveMotor = value
        End Set
    End Property
    Private _ActiveMotor As Motor
    Public Motorless As Boolean


    Public Sub New()
    End Sub

    ''' <summary>
    ''' Appends the motor and writes its zero-based list position into Motor.Index, which is also
    ''' the return value. For example, the third motor added gets 2.
    ''' </summary>
    Public Overridable Function Add(ByVal Motor As Motor) As Integer
        ad.Add(Motor)
        Motor.Index = ad.Count - 1
        Add = Motor.Index
    End Function

    Public MinimumFrameSize As Integer
    Public MaximumFrameSize As Integer

    Public Overridable Sub Clear()
        ad.Clear()
    End Sub

    Default Public Overridable ReadOnly Property Item(ByVal index As Integer) As Motor
        Get
            Return ad.Item(index)
        End Get
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            Return ad.Count
        End Get
    End Property


    ''' <summary>
    ''' XmlSerializer skips this list, so XML output holds ActiveMotor, Motorless and the frame
    ''' sizes but not the motors themselves.
    ''' </summary>
    <XmlIgnore()> _
    Public ad As New Generic.List(Of Motor)

End Class
