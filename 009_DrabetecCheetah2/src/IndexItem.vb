''' <summary>
''' Base for items that record their own position in an owning collection.
''' </summary>
<Serializable(), Runtime.InteropServices.ComVisible(True)> Public Class IndexItem

    Public Index As Integer

End Class
