''' <summary>
''' Serializable accessory type that adds a suggested quantity to the base accessory.
''' </summary>
<Serializable()>
Public Class RALVOTROAccessory
    Inherits Drabetec.Cheetah2.Accessory

    Public SuggestedQuantity As Integer
End Class
