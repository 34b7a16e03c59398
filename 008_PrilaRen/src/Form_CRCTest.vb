''' <summary>
''' Computes a 16-bit table-driven CRC over the text in TextBox_input and shows it in hex, appended
''' to the input, in TextBox_output. Button2_Click turns the text into bytes and passes them to
''' CRC16. CRC16 walks the bytes once, and for each one fetches a pair of entries from GetCRCHi and
''' GetCRCLo, two 256-entry byte tables read with the same index. The two running bytes start at FF
''' and are joined into one Long only at the end, so no state is kept between clicks.
''' </summary>
Public Class Form_CRCTest
    'button2 计算
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim mybytes(1) As Byte
        Dim str_output As String
        Dim crc As Long
        Dim crc_bytes As Byte()

        '--GetCRC16(Byte)
        Try
            ' Spaces are stripped and the remaining characters are encoded with the platform
            ' default encoding, so the text is hashed as characters and not parsed as hex. For
            ' example, "01 03" yields the four bytes for '0', '1', '0' and '3'. Empty input gives
            ' an empty array, for which CRC16 returns FFFF.
            crc_bytes = System.Text.Encoding.Default.GetBytes(Replace(TextBox_input.Text, " ", ""))
            crc = CRC16(crc_bytes)
            ' Hex does not pad with zeros, so a CRC of &H0A12 shows as "A12", and the output can
            ' be shorter than four digits.
            str_output = Hex(crc)

            crc = CRC16(crc_bytes)
            str_output = Hex(crc)

            ' The CRC text goes after the original input, spaces included, separated by one space.
            TextBox_output.Text = TextBox_input.Text & " " & str_output
        Catch ex As Exception
            ' Any exception from encoding or lookup is reported here, and TextBox_output keeps its
            ' previous text.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the high-byte table entry for Ind, which is expected to be 0 to 255. CRC16 only
    ''' passes a Byte Xor Byte, which always stays in that range.
    ''' </summary>
    Public Function GetCRCHi(ByVal Ind As Long) As Byte
        Dim I As Long
        I = Ind + 1
        GetCRCHi = Choose(I, CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), _
            CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), _
            CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), _
            CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), _
            CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), _
            CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), _
            CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), _
            CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), _
            CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), _
            CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), _
            CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), _
            CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), _
            CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), _
            CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), _
            CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), _
            CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H1), CByte(&HC0), CByte(&H80), CByte(&H41), CByte(&H0), CByte(&HC1), CByte(&H81), CByte(&H40))
    End Function
    ''' <summary>
    ''' Low-byte companion of GetCRCHi, with the same 0 to 255 index rule and the same shift for the
    ''' 1-based Choose. CRC16 reads it with the identical Index in the same loop step.
    ''' </summary>
    Public Function GetCRCLo(ByVal Ind As Long) As Byte
        Dim I As Long
        I = Ind + 1
        GetCRCLo = Choose(I, CByte(&H0), CByte(&HC0), CByte(&HC1), CByte(&H1), CByte(&HC3), CByte(&H3), CByte(&H2), CByte(&HC2), CByte(&HC6), CByte(&H6), CByte(&H7), CByte(&HC7), CByte(&H5), CByte(&HC5), CByte(&HC4), CByte(&H4), _
            CByte(&HCC), CByte(&HC), CByte(&HD), CByte(&HCD), CByte(&HF), CByte(&HCF), CByte(&HCE), CByte(&HE), CByte(&HA), CByte(&HCA), CByte(&HCB), CByte(&HB), CByte(&HC9), CByte(&H9), CByte(&H8), CByte(&HC8), _
            CByte(&HD8), CByte(&H18), CByte(&H19), CByte(&HD9), CByte(&H1B), CByte(&HDB), CByte(&HDA), CByte(&H1A), CByte(&H1E), CByte(&HDE), CByte(&HDF), CByte(&H1F), CByte(&HDD), CByte(&H1D), CByte(&H1C), CByte(&HDC), _
            CByte(&H14), CByte(&HD4), CByte(&HD5), CByte(&H15), CByte(&HD7), CByte(&H17), CByte(&H16), CByte(&HD6), CByte(&HD2), CByte(&H12), CByte(&H13), CByte(&HD3), CByte(&H11), CByte(&HD1), CByte(&HD0), CByte(&H10), _
            CByte(&HF0), CByte(&H30), CByte(&H31), CByte(&HF1), CByte(&H33), CByte(&HF3), CByte(&HF2), CByte(&H32), CByte(&H36), CByte(&HF6), CByte(&HF7), CByte(&H37), CByte(&HF5), CByte(&H35), CByte(&H34), CByte(&HF4), _
            CByte(&H3C), CByte(&HFC), CByte(&HFD), CByte(&H3D), CByte(&HFF), CByte(&H3F), CByte(&H3E), CByte(&HFE), CByte(&HFA), CByte(&H3A), CByte(&H3B), CByte(&HFB), CByte(&H39), CByte(&HF9), CByte(&HF8), CByte(&H38), _
            CByte(&H28), CByte(&HE8), CByte(&HE9), CByte(&H29), CByte(&HEB), CByte(&H2B), CByte(&H2A), CByte(&HEA), CByte(&HEE), CByte(&H2E), CByte(&H2F), CByte(&HEF), CByte(&H2D), CByte(&HED), CByte(&HEC), CByte(&H2C), _
            CByte(&HE4), CByte(&H24), CByte(&H25), CByte(&HE5), CByte(&H27), CByte(&HE7), CByte(&HE6), CByte(&H26), CByte(&H22), CByte(&HE2), CByte(&HE3), CByte(&H23), CByte(&HE1), CByte(&H21), CByte(&H20), CByte(&HE0), _
            CByte(&HA0), CByte(&H60), CByte(&H61), CByte(&HA1), CByte(&H63), CByte(&HA3), CByte(&HA2), CByte(&H62), CByte(&H66), CByte(&HA6), CByte(&HA7), CByte(&H67), CByte(&HA5), CByte(&H65), CByte(&H64), CByte(&HA4), _
            CByte(&H6C), CByte(&HAC), CByte(&HAD), CByte(&H6D), CByte(&HAF), CByte(&H6F), CByte(&H6E), CByte(&HAE), CByte(&HAA), CByte(&H6A), CByte(&H6B), CByte(&HAB), CByte(&H69), CByte(&HA9), CByte(&HA8), CByte(&H68), _
            CByte(&H78), CByte(&HB8), CByte(&HB9), CByte(&H79), CByte(&HBB), CByte(&H7B), CByte(&H7A), CByte(&HBA), CByte(&HBE), CByte(&H7E), CByte(&H7F), CByte(&HBF), CByte(&H7D), CByte(&HBD), CByte(&HBC), CByte(&H7C), _
            CByte(&HB4), CByte(&H74), CByte(&H75), CByte(&HB5), CByte(&H77), CByte(&HB7), CByte(&HB6), CByte(&H76), CByte(&H72), CByte(&HB2), CByte(&HB3), CByte(&H73), CByte(&HB1), CByte(&H71), CByte(&H70), CByte(&HB0), _
            CByte(&H50), CByte(&H90), CByte(&H91), CByte(&H51), CByte(&H93), CByte(&H53), CByte(&H52), CByte(&H92), CByte(&H96), CByte(&H56), CByte(&H57), CByte(&H97), CByte(&H55), CByte(&H95), CByte(&H94), CByte(&H54), _
            CByte(&H9C), CByte(&H5C), CByte(&H5D), CByte(&H9D), CByte(&H5F), CByte(&H9F), CByte(&H9E), CByte(&H5E), CByte(&H5A), CByte(&H9A), CByte(&H9B), CByte(&H5B), CByte(&H99), CByte(&H59), CByte(&H58), CByte(&H98), _
            CByte(&H88), CByte(&H48), CByte(&H49), CByte(&H89), CByte(&H4B), CByte(&H8B), CByte(&H8A), CByte(&H4A), CByte(&H4E), CByte(&H8E), CByte(&H8F), CByte(&H4F), CByte(&H8D), CByte(&H4D), CByte(&H4C), CByte(&H8C), _
            CByte(&H44), CByte(&H84), CByte(&H85), CByte(&H45), CByte(&H87), CByte(&H47), CByte(&H46), CByte(&H86), CByte(&H82), CByte(&H42), CByte(&H43), CByte(&H83), CByte(&H41), CByte(&H81), CByte(&H80), CByte(&H40))
    End Function
    ''' <summary>
    ''' Runs the table-driven CRC over every byte of data and returns the two running bytes as one
    ''' value from 0 to 65535, high byte first.
    ''' </summary>
    Public Function CRC16(ByVal data() As Byte) As Long
        Dim CRCHi As Byte
        Dim CRCLo As Byte

        'Initialize CRC hi & lo bytes to FF
        CRCHi = &HFF
        ' Both running bytes start at FF, so an empty array, where the loop never runs, returns
        ' &HFFFF = 65535.
        CRCLo = &HFF

        Dim Index As Long, I As Integer

        'XOR only data bytes, do not XOR dataCount
        For I = 0 To UBound(data)
            ' The next data byte is folded into the current high byte to choose the table entries.
            ' With an empty array UBound is -1 and this body is skipped.
            Index = CRCHi Xor data(I)
            ' The old low byte moves into the high position, mixed with the high table entry. This
            ' must happen before the next line overwrites CRCLo, or the old low byte would be
            ' lost.
            CRCHi = CRCLo Xor GetCRCHi(Index)
            ' The new low byte comes only from the table, with nothing carried over from the
            ' previous state.
            CRCLo = GetCRCLo(Index)
        Next I

        'Create a two byte array to hold the bytes
        Dim bytes(1) As Byte

        bytes(0) = CRCHi
        ' Str renders each byte as decimal text and Val reads it back, so each term is just the
        ' byte's value. For example, CRCHi &H12 and CRCLo &H34 give 18*256+52 = 4660 = &H1234.
        bytes(1) = CRCLo

        'Convert the bytes to a Long and assign to function
        CRC16 = Val(Str(bytes(0))) * 256 + Val(Str(bytes(1)))
        ' Both terms are 0 to 255, so the returned Long is never negative and always fits in 16
        ' bits.
        Return CRC16
    End Function

End Class
