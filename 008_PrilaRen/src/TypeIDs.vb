''' <summary>
''' Picture library of AddGraph/ChangeGraph/GetGraphByID: 1 FanPhotoLib ... 5 NamePlateLib.
''' </summary>
Public Enum GraphType
    PackBoxSpec = 5
End Enum

Public Enum EnumGraphType
    Photo = 1
    Drawing = 3
End Enum

''' <summary>
''' ProductType table IDs that pick the ErP target formula, numbered as Form_Curve.ProductCurves.vb compares them.
''' </summary>
Public Enum ProductTypeID
    TT = 8
    CBT = 2
    MX = 9
    CXTJ = 4
    TBT = 6
End Enum

''' <summary>
''' WheelType table IDs: forward (CX) and backward (CB) curved impellers.
''' </summary>
Public Enum WheelTypeID
    CX = 1
    CB = 2
End Enum

Partial Public Class Class_Function
    ''' <summary>
    ''' Compared with ProductType for the Lp/Lw conversion; 4 and 5 are the types that
    ''' Class_MZProduct converts with fan type 4.
    ''' </summary>
    Public Enum EnumMotorType
        AI = 1
        DI = 2
        ACDrive = 3
        EC_Flat = 4
        EC_Profile = 5
        ZF = 6
    End Enum
End Class

Partial Public Class Class_MZProduct
    ''' <summary>
    ''' EXEC_CMD command type of a query.
    ''' </summary>
    Public Const GetData As Integer = 0

    Public Enum FanTableType
        DBINFO = 0
    End Enum
End Class
