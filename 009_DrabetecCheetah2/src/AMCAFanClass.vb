''' <summary>
''' Assigns a fan class to a selection from fixed limit tables, one per blower type, held in shared
''' read-only lists. CalculateClass picks the table by blower type and converts the selection's
''' velocity and static pressure to m/s and Pa. It then tests the classes in table order and returns
''' the first that admits the duty. Blower types without a table return Undefined without reading
''' the fan.
''' </summary>
Public Class AMCAFanClass

#Region "Code Profile"

    ''' <summary>
    ''' One table row: the class plus two (velocity, pressure) points of its limit line, VMin with
    ''' PMin and VMax with PMax; in every row shown VMax is the smaller velocity.
    ''' </summary>
    Private Class FanClass
        Public AMCAClass As eAMCAFanClass
        Public VMin, VMax, PMin, PMax As Double
    End Class

#Region "Belt Compact"

    ''' <summary>
    ''' Rows are in ascending class order, which makes the first match the lowest class.
    ''' </summary>
    Private Shared ReadOnly AF_BC_SW_Profile As New List(Of FanClass) From {
            New FanClass() With {.AMCAClass = eAMCAFanClass.Class0, .VMin = 12.6, .PMin = 375, .VMax = 9, .PMax = 750},
            New FanClass() With {.AMCAClass = eAMCAFanClass.Class1, .VMin = 16.3, .PMin = 625, .VMax = 11.7, .PMax = 1250},
            New FanClass() With {.AMCAClass = eAMCAFanClass.Class2, .VMin = 21.2, .PMin = 1075, .VMax = 15.3, .PMax = 2125},
            New FanClass() With {.AMCAClass = eAMCAFanClass.Class3, .VMin = 26.7, .PMin = 1700, .VMax = 19.2, .PMax = 3375},
            New FanClass() With {.AMCAClass = eAMCAFanClass.Class4, .VMin = 32.5, .PMin = 2500, .VMax = 23.4, .PMax = 5000},
            New FanClass() With {.AMCAClass = eAMCAFanClass.Class5, .VMin = 38.5, .PMin = 3500, .VMax = 27.6, .PMax = 6975}
        }

    Private Shared ReadOnly AF_BC_DW_Profile As New List(Of FanClass) From {
            New FanClass() With {.AMCAClass = eAMCAFanClass.Class0, .VMin = 13.2, .PMin = 375, .VMax = 9.5, .PMax = 750},
            New FanClass() With {.AMCAClass = eAMCAFanClass.Class1, .VMin = 17.1, .PMin = 625, .VMax = 12.3, .PMax = 1250},
            New FanClass() With {.AMCAClass = eAMCAFanClass.Class2, .VMin = 22.3, .PMin = 1075, .VMax = 16, .PMax = 2125},
            New FanClass() With {.AMCAClass = eAMCAFanClass.Class3, .VMin = 28, .PMin = 1700, .VMax = 20.2, .PMax = 3375},
            New FanClass() With {.AMCAClass = eAMCAFanClass.Class4, .VMin = 34.2, .PMin = 2500, .VMax = 24.6, .PMax = 5000},
            New FanClass() With {.AMCAClass = eAMCAFanClass.Class5, .VMin = 40.5, .PMin = 3500, .VMax = 29, .PMax = 6975}
        }

#End Region

    ''' <summary>
    ''' The forward-curved tables start at Class1, so these blower types never return Class0.
    ''' </summary>
    Private Shared ReadOnly FC_SW_Profile As New List(Of FanClass) From {
            New FanClass() With {.AMCAClass = eAMCAFanClass.Class1, .VMin = 18.8, .PMin = 500, .VMax = 14.2, .PMax = 1000},
            New FanClass() With {.AMCAClass = eAMCAFanClass.Class2, .VMin = 24.9, .PMin = 875, .VMax = 18.5, .PMax = 1700},
            New FanClass() With {.AMCAClass = eAMCAFanClass.Class3, .VMin = 31, .PMin = 1375, .VMax = 23.4, .PMax = 2700}
        }

    Private Shared ReadOnly FC_DW_Profile As New List(Of FanClass) From {
        New FanClass() With {.AMCAClass = eAMCAFanClass.Class1, .VMin = 19.8, .PMin = 500, .VMax = 14.8, .PMax = 1000},
        New FanClass() With {.AMCAClass = eAMCAFanClass.Class2, .VMin = 26.2, .PMin = 875, .VMax = 19.3, .PMax = 1700},
        New FanClass() With {.AMCAClass = eAMCAFanClass.Class3, .VMin = 32.5, .PMin = 1375, .VMax = 24.4, .PMax = 2700}
    }

#End Region

    Enum eAMCAFanClass
        Undefined = -1
        Class0 = 0
        Class1 = 1
        Class2 = 2
        Class3 = 3
        Class4 = 4
        Class5 = 5
    End Enum

    ''' <summary>
    ''' The lowest class whose limit, the line through (VMin, PMin) and (VMax, PMax) capped at PMax,
    ''' lies at or above the selection's outlet velocity (m/s) and static pressure (Pa); Undefined
    ''' above every class.
    ''' </summary>
    Public Shared Function CalculateClass(Fan As Fan, BlowerType As Constants.BlowerType) As eAMCAFanClass
        Dim FanProfile As List(Of FanClass)
        Select Case BlowerType
            Case Constants.BlowerType.DWDI_BC, Constants.BlowerType.DWDI_AF
                FanProfile = AF_BC_DW_Profile

            Case Constants.BlowerType.SWSI_AF
                FanProfile = AF_BC_SW_Profile

            Case Constants.BlowerType.SWSI_FC
                FanProfile = FC_SW_Profile

            Case Constants.BlowerType.DWDI_FC
                FanProfile = FC_DW_Profile

            Case Else
                Return eAMCAFanClass.Undefined
        End Select

        ' Converted to m/s and Pa, the units the table values are compared in.
        Dim V As Double = Conversion.ChangeVelocityUnit(Fan.SelectionVelocity, Fan.SelectionInformation.VelocityUnit, Constants.VelocityUnit.vuMS)
        Dim P As Double = Conversion.ChangePressureUnit(Fan.SelectionStaticPressure, Fan.SelectionInformation.PressureUnit, Constants.PressureUnit.puPa)
        For Each c As FanClass In FanProfile
            ' For example, Class0 of the single-width AF table at 10.8 m/s allows up to 375 +
            ' 375·(−1.8 / −3.6) = 562.5 Pa; at 8 m/s the line gives about 854 Pa, capped to 750.
            If P <= Math.Min(c.PMax, c.PMin + (c.PMax - c.PMin) * (V - c.VMin) / (c.VMax - c.VMin)) Then Return c.AMCAClass
        Next
        Return eAMCAFanClass.Undefined
    End Function
End Class
