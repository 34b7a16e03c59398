Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace Global.Drabetec.Cheetah2.Licence

    ''' <summary>
    ''' The program's licence: a file of named entries (features, rights, printout defaults) issued
    ''' for one product and one machine and signed by the issuer. Entries are read only from a valid
    ''' licence; otherwise every entry gives the default its caller passes.
    ''' The licence is loaded from the settings (LF_Licence) or, failing that, from licence.lic
    ''' beside the program.
    ''' File format (XML): &lt;Licence Product="guid" Machine="id" Id="..."&gt;&lt;Entry Name=".." Value=".."/&gt;...
    ''' &lt;Signature&gt;base64&lt;/Signature&gt;&lt;/Licence&gt;, the signature (RSA, SHA-1) taken over the
    ''' document without its Signature element.
    ''' </summary>
    Public Class LicenceFile

        ''' <summary>
        ''' The issuer's public key (RSA key XML) that signatures are checked against. This build
        ''' holds no issuer key, so no licence verifies.
        ''' </summary>
        Private Const IssuerPublicKey As String = ""

        Private ReadOnly ProductGuid As String
        Private LicenceText As String = String.Empty
        Private Document As XDocument
        Private ReadOnly Entries As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Sub New(ByVal ProductGuid As String)
            Me.ProductGuid = ProductGuid
            If Not String.IsNullOrEmpty(Global.FanSelector.My.Settings.LF_Licence) Then
                Load(Global.FanSelector.My.Settings.LF_Licence)
            Else
                Dim path As String = System.IO.Path.Combine(Global.FanSelector.My.Application.Info.DirectoryPath, "licence.lic")
                If File.Exists(path) Then LoadLicenceFile(path)
            End If
        End Sub

        ''' <summary>The entry of that name; a missing entry or an invalid licence gives the caller's default.</summary>
        Default Public ReadOnly Property Item(ByVal Name As String) As LicenceEntry
            Get
                Dim value As String = Nothing
                If IsValid(Nothing) Then Entries.TryGetValue(Name, value)
                Return New LicenceEntry(value)
            End Get
        End Property

        Public Function Tag(ByVal Name As String) As LicenceEntry
            Return Item(Name)
        End Function

        ''' <summary>Reads a licence file; an unreadable file leaves no licence loaded.</summary>
        Public Sub LoadLicenceFile(ByVal Path As String)
            Load(File.ReadAllText(Path))
        End Sub

        Private Sub Load(ByVal Text As String)
            LicenceText = Text
            Entries.Clear()
            Document = Nothing
            Try
                Document = XDocument.Parse(Text)
                For Each entry As XElement In Document.Root.Elements("Entry")
                    Entries(CStr(entry.Attribute("Name"))) = CStr(entry.Attribute("Value"))
                Next
            Catch ex As Exception
                Document = Nothing
                Entries.Clear()
            End Try
        End Sub

        ''' <summary>
        ''' Stores the loaded licence in the settings. With Invalidate, the licence's id is added to
        ''' LF_Invalidated instead, and it is never taken as valid again.
        ''' </summary>
        Public Sub SaveToSettings(ByVal Invalidate As Boolean)
            If Invalidate Then
                If Global.FanSelector.My.Settings.LF_Invalidated Is Nothing Then Global.FanSelector.My.Settings.LF_Invalidated = New System.Collections.Specialized.StringCollection
                Global.FanSelector.My.Settings.LF_Invalidated.Add(LicenceId)
                Global.FanSelector.My.Settings.LF_Licence = String.Empty
            Else
                Global.FanSelector.My.Settings.LF_Licence = LicenceText
            End If
            Global.FanSelector.My.Settings.Save()
        End Sub

        ''' <summary>
        ''' True when a licence is loaded for this product and the given machine (Nothing: this
        ''' machine), is not invalidated, and its signature verifies against the issuer's key.
        ''' </summary>
        Public Function IsValid(ByVal ForMachineID As String) As Boolean
            If Document Is Nothing Then Return False
            If ForMachineID Is Nothing Then ForMachineID = MachineID()
            If Not String.Equals(CStr(Document.Root.Attribute("Product")), ProductGuid, StringComparison.OrdinalIgnoreCase) Then Return False
            If Not String.Equals(CStr(Document.Root.Attribute("Machine")), ForMachineID, StringComparison.OrdinalIgnoreCase) Then Return False
            Dim invalidated As System.Collections.Specialized.StringCollection = Global.FanSelector.My.Settings.LF_Invalidated
            If invalidated IsNot Nothing AndAlso invalidated.Contains(LicenceId) Then Return False
            Return SignatureVerifies()
        End Function

        Private ReadOnly Property LicenceId() As String
            Get
                If Document Is Nothing Then Return String.Empty
                Return CStr(Document.Root.Attribute("Id"))
            End Get
        End Property

        Private Function SignatureVerifies() As Boolean
            If String.IsNullOrEmpty(IssuerPublicKey) Then Return False
            Dim signature As XElement = Document.Root.Element("Signature")
            If signature Is Nothing Then Return False
            Dim unsigned As New XDocument(Document)
            unsigned.Root.Element("Signature").Remove()
            Try
                Using rsa As New RSACryptoServiceProvider()
                    rsa.FromXmlString(IssuerPublicKey)
                    Return rsa.VerifyData(Encoding.UTF8.GetBytes(unsigned.ToString(SaveOptions.DisableFormatting)), "SHA1", Convert.FromBase64String(signature.Value))
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' This machine's id, which a licence is issued for: a hash of the system's machine id
        ''' (/etc/machine-id, else the machine name), shown as four groups of four hex digits.
        ''' </summary>
        Public Function MachineID() As String
            Dim source As String = Environment.MachineName
            For Each path As String In {"/etc/machine-id", "/var/lib/dbus/machine-id"}
                If File.Exists(path) Then
                    source = File.ReadAllText(path).Trim()
                    Exit For
                End If
            Next
            Dim hash As Byte()
            Using sha As SHA1 = SHA1.Create()
                hash = sha.ComputeHash(Encoding.UTF8.GetBytes(source))
            End Using
            Dim hex As String = BitConverter.ToString(hash, 0, 8).Replace("-", "")
            Return String.Join("-", {hex.Substring(0, 4), hex.Substring(4, 4), hex.Substring(8, 4), hex.Substring(12, 4)})
        End Function

    End Class

    ''' <summary>One entry of the licence, read as the type its caller wants.</summary>
    Public Class LicenceEntry

        Private ReadOnly Value As String

        Public Sub New(ByVal Value As String)
            Me.Value = Value
        End Sub

        Public Function AsString(ByVal [Default] As String) As String
            If Value Is Nothing Then Return [Default]
            Return Value
        End Function

        Public Function AsBoolean(ByVal [Default] As Boolean) As Boolean
            Dim result As Boolean
            If Value IsNot Nothing AndAlso Boolean.TryParse(Value, result) Then Return result
            Return [Default]
        End Function

        Public Function AsInteger(ByVal [Default] As Integer) As Integer
            Dim result As Integer
            If Value IsNot Nothing AndAlso Integer.TryParse(Value, result) Then Return result
            Return [Default]
        End Function

    End Class

End Namespace
