''' <summary>
''' The price list Rotor.getPrice reads. The file is text in three sections, [Rotor], [Motor] and
''' [Plate]; each line is one record whose name fills the first RotorLength, MotorLength or
''' PlateLength characters, followed by the record's numbers separated by blanks:
''' rotor: MinDiameter Price; motor: Price; plate: a b Bypass. Numbers use a decimal point.
''' </summary>
Friend Class PriceList

    Public FileName As String = ""
    Public Rotors As New List(Of PriceRotor)
    Public Motors As New List(Of PriceMotor)
    Public Plates As New List(Of PricePlate)

    ''' <summary>
    ''' Reads FileName; with Clear the records already held are dropped first. Returns False when
    ''' the file cannot be read, and FileName then stays as it was.
    ''' </summary>
    Public Function openFile(ByVal FileName As String, ByVal Clear As Boolean) As Boolean
        Dim lines() As String
        Try
            lines = IO.File.ReadAllLines(FileName)
        Catch ex As Exception
            Return False
        End Try
        If Clear Then
            Rotors.Clear()
            Motors.Clear()
            Plates.Clear()
        End If
        Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        Dim section As String = ""
        For Each line As String In lines
            If line.Trim() = "" Then Continue For
            If line.StartsWith("[") Then
                section = line.Trim()
                Continue For
            End If
            Select Case section
                Case "[Rotor]"
                    Dim r As New PriceRotor()
                    Dim f() As String = Fields(line, r.RotorLength, r.pstr_Material)
                    r.pint_MinDiameter = Integer.Parse(f(0), inv)
                    r.pdbl_Price = Double.Parse(f(1), inv)
                    Rotors.Add(r)
                Case "[Motor]"
                    Dim m As New PriceMotor()
                    Dim f() As String = Fields(line, m.MotorLength, m.pstr_Name)
                    m.pdbl_Price = Double.Parse(f(0), inv)
                    Motors.Add(m)
                Case "[Plate]"
                    Dim p As New PricePlate()
                    Dim f() As String = Fields(line, p.PlateLength, p.pstr_Type)
                    p.pdbl_a = Double.Parse(f(0), inv)
                    p.pdbl_b = Double.Parse(f(1), inv)
                    p.pdbl_Bypass = Double.Parse(f(2), inv)
                    Plates.Add(p)
            End Select
        Next
        Me.FileName = FileName
        Return True
    End Function

    ''' <summary>
    ''' Splits a record line: the name from its fixed-width field, then the numbers behind it.
    ''' </summary>
    Private Function Fields(ByVal line As String, ByVal NameLength As Short, ByRef Name As String) As String()
        Name = line.Substring(0, Math.Min(NameLength, line.Length)).Trim()
        Return line.Substring(Math.Min(NameLength, line.Length)).Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>
    ''' Price of the rotor record named NameItem with the largest MinDiameter not above Diameter;
    ''' 999999 when there is none.
    ''' </summary>
    Public Function getRotorPrice(ByVal NameItem As String, ByVal Diameter As Int32) As Double
        Dim res As Double = 999999
        Dim best As Integer = -1
        For Each r As PriceRotor In Rotors
            If r.pstr_Material = NameItem AndAlso r.pint_MinDiameter <= Diameter AndAlso r.pint_MinDiameter > best Then
                best = r.pint_MinDiameter
                res = r.pdbl_Price
            End If
        Next
        Return res
    End Function
End Class

Module modPriceList
    ''' <summary>
    ''' The list getPrice works on; it is reopened only when another file is asked for.
    ''' </summary>
    Friend pCurrentList As New PriceList()
End Module
