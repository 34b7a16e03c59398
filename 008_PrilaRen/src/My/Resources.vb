Namespace My.Resources
    ''' <summary>
    ''' The program's images, embedded from Resources\*.png (blank placeholders for now).
    ''' </summary>
    Friend Module Resources
        ''' <summary>
        ''' Loads the program's images from PNG files embedded in this module's own assembly and
        ''' decodes them when asked. Each property getter passes a fixed string to GetImage, which
        ''' wraps it in the prefix "PrilaRen.Resources." and the suffix ".png", opens that manifest
        ''' resource stream and builds a Bitmap from it. Nothing is cached, so every read of a
        ''' property decodes a new Bitmap that the caller owns and may dispose. The properties share
        ''' no state, so they can be read in any order and any number of times.
        ''' </summary>
        Private Function GetImage(ByVal Name As String) As System.Drawing.Bitmap
            ' The stream is taken from GetType(Resources).Assembly, so the PNG must be embedded in
            ' the same assembly as this module. Manifest names are case-sensitive, so a misspelt
            ' or recased name makes GetManifestResourceStream return Nothing, and the Bitmap
            ' constructor then throws instead of giving an empty image. A Bitmap built from a
            ' stream needs that stream to stay open for as long as the Bitmap lives, and this line
            ' keeps no other reference to it.
            Return New System.Drawing.Bitmap(GetType(Resources).Assembly.GetManifestResourceStream("PrilaRen.Resources." & Name & ".png"))
        End Function

        ''' <summary>
        ''' Worked name: GetImage("add") looks up "PrilaRen.Resources.add.png". Only the string
        ''' literal in the getter decides which resource loads; renaming the property leaves the
        ''' lookup unchanged, while editing the literal changes it.
        ''' </summary>
        Friend ReadOnly Property add() As System.Drawing.Bitmap
            Get
                ' Each read returns a separate Bitmap, so two reads of add give two objects that
                ' can be disposed independently without affecting each other.
                Return GetImage("add")
            End Get
        End Property

        ''' <summary>
        ''' ANI1 through ANI4 map to four separate resources, ANI1.png to ANI4.png. Cycling through
        ''' them repeatedly decodes each frame again on every read unless the caller keeps the
        ''' returned bitmaps.
        ''' </summary>
        Friend ReadOnly Property ANI1() As System.Drawing.Bitmap
            Get
                Return GetImage("ANI1")
            End Get
        End Property

        Friend ReadOnly Property ANI2() As System.Drawing.Bitmap
            Get
                Return GetImage("ANI2")
            End Get
        End Property

        Friend ReadOnly Property ANI3() As System.Drawing.Bitmap
            Get
                Return GetImage("ANI3")
            End Get
        End Property

        Friend ReadOnly Property ANI4() As System.Drawing.Bitmap
            Get
                Return GetImage("ANI4")
            End Get
        End Property

        ''' <summary>
        ''' The literal "AppSet" keeps its mixed case, so the embedded file must be named AppSet.png
        ''' in exactly that case for the lookup to succeed.
        ''' </summary>
        Friend ReadOnly Property AppSet() As System.Drawing.Bitmap
            Get
                Return GetImage("AppSet")
            End Get
        End Property

        ''' <summary>
        ''' The literal "batimport" is all lowercase, so it resolves to
        ''' "PrilaRen.Resources.batimport.png"; a file embedded as BatImport.png would not match.
        ''' </summary>
        Friend ReadOnly Property batimport() As System.Drawing.Bitmap
            Get
                Return GetImage("batimport")
            End Get
        End Property

        ''' <summary>
        ''' Chinese, Deutsch, english, Japan and Russia are independent resources that happen to sit
        ''' next to each other only through this module's ordering; GetImage treats each as an
        ''' unrelated name.
        ''' </summary>
        Friend ReadOnly Property Chinese() As System.Drawing.Bitmap
            Get
                Return GetImage("Chinese")
            End Get
        End Property

        Friend ReadOnly Property compare() As System.Drawing.Bitmap
            Get
                Return GetImage("compare")
            End Get
        End Property

        Friend ReadOnly Property Curve01() As System.Drawing.Bitmap
            Get
                Return GetImage("Curve01")
            End Get
        End Property

        ''' <summary>
        ''' "DBUpdate" resolves to "PrilaRen.Resources.DBUpdate.png"; the key is unrelated to the
        ''' later Update property, which loads Update.png.
        ''' </summary>
        Friend ReadOnly Property DBUpdate() As System.Drawing.Bitmap
            Get
                Return GetImage("DBUpdate")
            End Get
        End Property

        Friend ReadOnly Property del() As System.Drawing.Bitmap
            Get
                Return GetImage("del")
            End Get
        End Property

        ''' <summary>
        ''' Detail loads Detail.png; a failure to find or decode that resource surfaces as an
        ''' exception from this getter at the moment of reading, not when the module is first used.
        ''' </summary>
        Friend ReadOnly Property Detail() As System.Drawing.Bitmap
            Get
                Return GetImage("Detail")
            End Get
        End Property

        Friend ReadOnly Property Deutsch() As System.Drawing.Bitmap
            Get
                Return GetImage("Deutsch")
            End Get
        End Property

        Friend ReadOnly Property DLLTEST() As System.Drawing.Bitmap
            Get
                Return GetImage("DLLTEST")
            End Get
        End Property

        Friend ReadOnly Property drawing() As System.Drawing.Bitmap
            Get
                Return GetImage("drawing")
            End Get
        End Property

        Friend ReadOnly Property edit() As System.Drawing.Bitmap
            Get
                Return GetImage("edit")
            End Get
        End Property

        ''' <summary>
        ''' The key "EMF" names an embedded PNG like every other key here; GetImage always appends
        ''' ".png", so no other file extension can be reached through these properties.
        ''' </summary>
        Friend ReadOnly Property EMF() As System.Drawing.Bitmap
            Get
                Return GetImage("EMF")
            End Get
        End Property

        ''' <summary>
        ''' The literal "english" is lowercase while its neighbours Chinese and Deutsch are
        ''' capitalised, so the embedded file must be english.png in lowercase to be found.
        ''' </summary>
        Friend ReadOnly Property english() As System.Drawing.Bitmap
            Get
                Return GetImage("english")
            End Get
        End Property

        ''' <summary>
        ''' The literal "exit1" includes the digit, so the resource looked up is
        ''' "PrilaRen.Resources.exit1.png".
        ''' </summary>
        Friend ReadOnly Property exit1() As System.Drawing.Bitmap
            Get
                Return GetImage("exit1")
            End Get
        End Property

        ''' <summary>
        ''' GridLoad and GridSave load GridLoad.png and GridSave.png; they are distinct from the
        ''' plain load property, which resolves to load.png.
        ''' </summary>
        Friend ReadOnly Property GridLoad() As System.Drawing.Bitmap
            Get
                Return GetImage("GridLoad")
            End Get
        End Property

        Friend ReadOnly Property GridSave() As System.Drawing.Bitmap
            Get
                Return GetImage("GridSave")
            End Get
        End Property

        ''' <summary>
        ''' HandBook, Help and History each read their own resource; none of them shares a Bitmap
        ''' with another property, because GetImage builds a new one on every call.
        ''' </summary>
        Friend ReadOnly Property HandBook() As System.Drawing.Bitmap
            Get
                Return GetImage("HandBook")
            End Get
        End Property

        Friend ReadOnly Property Help() As System.Drawing.Bitmap
            Get
                Return GetImage("Help")
            End Get
        End Property

        Friend ReadOnly Property History() As System.Drawing.Bitmap
            Get
                Return GetImage("History")
            End Get
        End Property

        Friend ReadOnly Property Japan() As System.Drawing.Bitmap
            Get
                Return GetImage("Japan")
            End Get
        End Property

        Friend ReadOnly Property language() As System.Drawing.Bitmap
            Get
                Return GetImage("language")
            End Get
        End Property

        ''' <summary>
        ''' "load" resolves to "PrilaRen.Resources.load.png"; it is matched case-sensitively against
        ''' the other keys, so it is not confused with GridLoad.
        ''' </summary>
        Friend ReadOnly Property load() As System.Drawing.Bitmap
            Get
                Return GetImage("load")
            End Get
        End Property

        ''' <summary>
        ''' MZLogo and NewMZLogo below are two separate keys, MZLogo.png and NewMZLogo.png, and
        ''' either can be replaced without touching the other.
        ''' </summary>
        Friend ReadOnly Property MZLogo() As System.Drawing.Bitmap
            Get
                Return GetImage("MZLogo")
            End Get
        End Property

        ''' <summary>
        ''' NameSearch and the later search property look up different files, NameSearch.png and
        ''' search.png, despite the shared word.
        ''' </summary>
        Friend ReadOnly Property NameSearch() As System.Drawing.Bitmap
            Get
                Return GetImage("NameSearch")
            End Get
        End Property

        Friend ReadOnly Property NameTool() As System.Drawing.Bitmap
            Get
                Return GetImage("NameTool")
            End Get
        End Property

        Friend ReadOnly Property NewMZLogo() As System.Drawing.Bitmap
            Get
                Return GetImage("NewMZLogo")
            End Get
        End Property

        ''' <summary>
        ''' NG and OK are separate resources, NG.png and OK.png; nothing in this module ties them
        ''' together or chooses between them.
        ''' </summary>
        Friend ReadOnly Property NG() As System.Drawing.Bitmap
            Get
                Return GetImage("NG")
            End Get
        End Property

        ''' <summary>
        ''' The property named None still returns a decoded Bitmap read from None.png, never
        ''' Nothing; a missing None.png throws like any other missing key.
        ''' </summary>
        Friend ReadOnly Property None() As System.Drawing.Bitmap
            Get
                Return GetImage("None")
            End Get
        End Property

        Friend ReadOnly Property NortaVo() As System.Drawing.Bitmap
            Get
                Return GetImage("NortaVo")
            End Get
        End Property

        Friend ReadOnly Property OK() As System.Drawing.Bitmap
            Get
                Return GetImage("OK")
            End Get
        End Property

        ''' <summary>
        ''' "photo" is lowercase, so the lookup is "PrilaRen.Resources.photo.png".
        ''' </summary>
        Friend ReadOnly Property photo() As System.Drawing.Bitmap
            Get
                Return GetImage("photo")
            End Get
        End Property

        ''' <summary>
        ''' The Product keys use a three-digit, zero-padded number: Product001 resolves to
        ''' "PrilaRen.Resources.Product001.png", so a file embedded as Product1.png would not be
        ''' found.
        ''' </summary>
        Friend ReadOnly Property Product001() As System.Drawing.Bitmap
            Get
                Return GetImage("Product001")
            End Get
        End Property

        Friend ReadOnly Property Product002() As System.Drawing.Bitmap
            Get
                Return GetImage("Product002")
            End Get
        End Property

        Friend ReadOnly Property Product003() As System.Drawing.Bitmap
            Get
                Return GetImage("Product003")
            End Get
        End Property

        Friend ReadOnly Property Product004() As System.Drawing.Bitmap
            Get
                Return GetImage("Product004")
            End Get
        End Property

        Friend ReadOnly Property Product005() As System.Drawing.Bitmap
            Get
                Return GetImage("Product005")
            End Get
        End Property

        Friend ReadOnly Property Product006() As System.Drawing.Bitmap
            Get
                Return GetImage("Product006")
            End Get
        End Property

        Friend ReadOnly Property Product007() As System.Drawing.Bitmap
            Get
                Return GetImage("Product007")
            End Get
        End Property

        Friend ReadOnly Property Product008() As System.Drawing.Bitmap
            Get
                Return GetImage("Product008")
            End Get
        End Property

        Friend ReadOnly Property Product009() As System.Drawing.Bitmap
            Get
                Return GetImage("Product009")
            End Get
        End Property

        ''' <summary>
        ''' Product010 keeps the same padding, giving "PrilaRen.Resources.Product010.png"; the
        ''' number is part of the string literal and is not computed from any index.
        ''' </summary>
        Friend ReadOnly Property Product010() As System.Drawing.Bitmap
            Get
                Return GetImage("Product010")
            End Get
        End Property

        Friend ReadOnly Property Product011() As System.Drawing.Bitmap
            Get
                Return GetImage("Product011")
            End Get
        End Property

        Friend ReadOnly Property Product012() As System.Drawing.Bitmap
            Get
                Return GetImage("Product012")
            End Get
        End Property

        Friend ReadOnly Property Product013() As System.Drawing.Bitmap
            Get
                Return GetImage("Product013")
            End Get
        End Property

        Friend ReadOnly Property Product014() As System.Drawing.Bitmap
            Get
                Return GetImage("Product014")
            End Get
        End Property

        Friend ReadOnly Property Product015() As System.Drawing.Bitmap
            Get
                Return GetImage("Product015")
            End Get
        End Property

        Friend ReadOnly Property Product016() As System.Drawing.Bitmap
            Get
                Return GetImage("Product016")
            End Get
        End Property

        Friend ReadOnly Property Product017() As System.Drawing.Bitmap
            Get
                Return GetImage("Product017")
            End Get
        End Property

        Friend ReadOnly Property Product018() As System.Drawing.Bitmap
            Get
                Return GetImage("Product018")
            End Get
        End Property

        Friend ReadOnly Property Product019() As System.Drawing.Bitmap
            Get
                Return GetImage("Product019")
            End Get
        End Property

        ''' <summary>
        ''' Product020 is reached only through this named property; GetImage is Private, so code
        ''' outside the module cannot pass a computed name such as "Product" &amp; n.ToString("000")
        ''' to it.
        ''' </summary>
        Friend ReadOnly Property Product020() As System.Drawing.Bitmap
            Get
                Return GetImage("Product020")
            End Get
        End Property

        Friend ReadOnly Property Product021() As System.Drawing.Bitmap
            Get
                Return GetImage("Product021")
            End Get
        End Property

        Friend ReadOnly Property Product022() As System.Drawing.Bitmap
            Get
                Return GetImage("Product022")
            End Get
        End Property

        Friend ReadOnly Property Product023() As System.Drawing.Bitmap
            Get
                Return GetImage("Product023")
            End Get
        End Property

        Friend ReadOnly Property Product024() As System.Drawing.Bitmap
            Get
                Return GetImage("Product024")
            End Get
        End Property

        Friend ReadOnly Property Product025() As System.Drawing.Bitmap
            Get
                Return GetImage("Product025")
            End Get
        End Property

        Friend ReadOnly Property Product026() As System.Drawing.Bitmap
            Get
                Return GetImage("Product026")
            End Get
        End Property

        Friend ReadOnly Property Product027() As System.Drawing.Bitmap
            Get
                Return GetImage("Product027")
            End Get
        End Property

        Friend ReadOnly Property Product028() As System.Drawing.Bitmap
            Get
                Return GetImage("Product028")
            End Get
        End Property

        Friend ReadOnly Property Product029() As System.Drawing.Bitmap
            Get
                Return GetImage("Product029")
            End Get
        End Property

        ''' <summary>
        ''' Product030 loads its own decoded copy each time it is read, the same as the rest of the
        ''' series.
        ''' </summary>
        Friend ReadOnly Property Product030() As System.Drawing.Bitmap
            Get
                Return GetImage("Product030")
            End Get
        End Property

        Friend ReadOnly Property Product031() As System.Drawing.Bitmap
            Get
                Return GetImage("Product031")
            End Get
        End Property

        Friend ReadOnly Property Product032() As System.Drawing.Bitmap
            Get
                Return GetImage("Product032")
            End Get
        End Property

        Friend ReadOnly Property Product033() As System.Drawing.Bitmap
            Get
                Return GetImage("Product033")
            End Get
        End Property

        Friend ReadOnly Property Product034() As System.Drawing.Bitmap
            Get
                Return GetImage("Product034")
            End Get
        End Property

        Friend ReadOnly Property Product035() As System.Drawing.Bitmap
            Get
                Return GetImage("Product035")
            End Get
        End Property

        Friend ReadOnly Property Product036() As System.Drawing.Bitmap
            Get
                Return GetImage("Product036")
            End Get
        End Property

        Friend ReadOnly Property Product037() As System.Drawing.Bitmap
            Get
                Return GetImage("Product037")
            End Get
        End Property

        Friend ReadOnly Property Product038() As System.Drawing.Bitmap
            Get
                Return GetImage("Product038")
            End Get
        End Property

        Friend ReadOnly Property Product039() As System.Drawing.Bitmap
            Get
                Return GetImage("Product039")
            End Get
        End Property

        ''' <summary>
        ''' Product040 resolves to "PrilaRen.Resources.Product040.png"; its embedded file must use
        ''' exactly this name and case.
        ''' </summary>
        Friend ReadOnly Property Product040() As System.Drawing.Bitmap
            Get
                Return GetImage("Product040")
            End Get
        End Property

        Friend ReadOnly Property Product041() As System.Drawing.Bitmap
            Get
                Return GetImage("Product041")
            End Get
        End Property

        Friend ReadOnly Property Product042() As System.Drawing.Bitmap
            Get
                Return GetImage("Product042")
            End Get
        End Property

        Friend ReadOnly Property Product043() As System.Drawing.Bitmap
            Get
                Return GetImage("Product043")
            End Get
        End Property

        Friend ReadOnly Property Product044() As System.Drawing.Bitmap
            Get
                Return GetImage("Product044")
            End Get
        End Property

        Friend ReadOnly Property Product045() As System.Drawing.Bitmap
            Get
                Return GetImage("Product045")
            End Get
        End Property

        Friend ReadOnly Property Product046() As System.Drawing.Bitmap
            Get
                Return GetImage("Product046")
            End Get
        End Property

        Friend ReadOnly Property Product047() As System.Drawing.Bitmap
            Get
                Return GetImage("Product047")
            End Get
        End Property

        Friend ReadOnly Property Product048() As System.Drawing.Bitmap
            Get
                Return GetImage("Product048")
            End Get
        End Property

        Friend ReadOnly Property Product049() As System.Drawing.Bitmap
            Get
                Return GetImage("Product049")
            End Get
        End Property

        ''' <summary>
        ''' Product050 follows the same pattern: prefix, the literal "Product050", then ".png".
        ''' </summary>
        Friend ReadOnly Property Product050() As System.Drawing.Bitmap
            Get
                Return GetImage("Product050")
            End Get
        End Property

        Friend ReadOnly Property Product051() As System.Drawing.Bitmap
            Get
                Return GetImage("Product051")
            End Get
        End Property

        Friend ReadOnly Property Product052() As System.Drawing.Bitmap
            Get
                Return GetImage("Product052")
            End Get
        End Property

        Friend ReadOnly Property Product053() As System.Drawing.Bitmap
            Get
                Return GetImage("Product053")
            End Get
        End Property

        Friend ReadOnly Property Product054() As System.Drawing.Bitmap
            Get
                Return GetImage("Product054")
            End Get
        End Property

        Friend ReadOnly Property Product055() As System.Drawing.Bitmap
            Get
                Return GetImage("Product055")
            End Get
        End Property

        Friend ReadOnly Property Product056() As System.Drawing.Bitmap
            Get
                Return GetImage("Product056")
            End Get
        End Property

        Friend ReadOnly Property Product057() As System.Drawing.Bitmap
            Get
                Return GetImage("Product057")
            End Get
        End Property

        Friend ReadOnly Property Product058() As System.Drawing.Bitmap
            Get
                ' Product058 is the last of the consecutive Product properties, which run without
                ' gaps from Product001, 58 in all.
                Return GetImage("Product058")
            End Get
        End Property

        ''' <summary>
        ''' Russia loads Russia.png; like the other language images it has no link to any culture
        ''' setting in this module.
        ''' </summary>
        Friend ReadOnly Property Russia() As System.Drawing.Bitmap
            Get
                Return GetImage("Russia")
            End Get
        End Property

        Friend ReadOnly Property search() As System.Drawing.Bitmap
            Get
                Return GetImage("search")
            End Get
        End Property

        ''' <summary>
        ''' "Sel" resolves to "PrilaRen.Resources.Sel.png"; the three-letter key must match the
        ''' embedded file name exactly.
        ''' </summary>
        Friend ReadOnly Property Sel() As System.Drawing.Bitmap
            Get
                Return GetImage("Sel")
            End Get
        End Property

        ''' <summary>
        ''' The property named Update only loads Update.png.
        ''' </summary>
        Friend ReadOnly Property Update() As System.Drawing.Bitmap
            Get
                Return GetImage("Update")
            End Get
        End Property

        ''' <summary>
        ''' ZoomIn and ZoomOut each decode a new Bitmap on every read, so a caller that assigns one
        ''' to a control on every zoom step decodes it again each time unless it keeps one instance.
        ''' </summary>
        Friend ReadOnly Property ZoomIn() As System.Drawing.Bitmap
            Get
                Return GetImage("ZoomIn")
            End Get
        End Property

        ''' <summary>
        ''' ZoomOut resolves to "PrilaRen.Resources.ZoomOut.png" and is the last image this module
        ''' exposes.
        ''' </summary>
        Friend ReadOnly Property ZoomOut() As System.Drawing.Bitmap
            Get
                Return GetImage("ZoomOut")
            End Get
        End Property
    End Module
End Namespace
