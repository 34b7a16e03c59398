''' <summary>
''' Describes one duct section by type, subtype, their display strings, size and length, together
''' with dB correction values.
''' </summary>
<Serializable()>
Public Class DuctWorkSection
    Inherits IndexItem

    Public DuctType As Constants.DuctType
    Public SubDuctType As Constants.SubDuctType
    Public DuctTypeStr As String
    Public SubDuctTypeStr As String
    Public DuctWidth As Double
    Public DuctHeight As Double
    Public DuctLength As Double
    ''' <summary>
    ''' Declared with an upper bound of 7, so the array holds eight entries, indexes 0 to 7.
    ''' </summary>
    Public CorrectionsdB(7) As Double

End Class
