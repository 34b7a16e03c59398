Public Class RALVOTROConstants

    ''' <summary>
    ''' Where a fan's data comes from; tFanSelection.fSelectionType holds the member name.
    ''' </summary>
    Public Enum SelectionType
        Cheetah
    End Enum

End Class
