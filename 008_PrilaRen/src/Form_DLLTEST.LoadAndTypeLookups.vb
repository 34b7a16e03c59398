' Drives a test form for the functions reached through Class_MZProduct. Each button clears its
' result boxes and calls one function with values typed into the form. It then shows the returned
' value, the text written into the output buffers and any exception message. On load the form
' fills its help panes with localized lines from Class_LanguageString.LangConv and has
' GET_CURRENT_DBNAME fill m_OldDB. The set-path button records each submitted path in m_NewDB, and
' the close handler compares the two so the database recorded at load is set again when they
' differ.
Imports System.Text
Imports System.Drawing.Printing


Partial Public Class Form_DLLTEST
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds every help pane by joining localized lines with vbLf, one LangConv call per line
    ''' keyed by this form's name and a string id. A pane's line order is the order of ids in its
    ''' expression. Ids need not be purely numeric, as the lettered ids after 1265 show, so a line
    ''' can be inserted without shifting later ids.
    ''' </summary>
    Private Sub SetDescription()
        ' Each pane gets one assignment of the whole concatenated string. No vbLf follows the last
        ' id, so the text ends on its last line; this pane holds five lines, ids 1209 to 1213.
        Me.RichTextBox_IFDESC_GetDllVersion.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1209", "") & vbLf & _
                                                   Class_LanguageString.LangConv("Form_DLLTEST", "1210", "") & vbLf & _
                                                   Class_LanguageString.LangConv("Form_DLLTEST", "1211", "") & vbLf & _
                                                   Class_LanguageString.LangConv("Form_DLLTEST", "1212", "") & vbLf & _
                                                   Class_LanguageString.LangConv("Form_DLLTEST", "1213", "")
        ' Five lines, ids 1214 to 1218, describing the path-setting call that the set-path button
        ' below exercises.
        Me.RichTextBox_IFDESC_SetDBPathName.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1214", "") & vbLf & _
                                                   Class_LanguageString.LangConv("Form_DLLTEST", "1215", "") & vbLf & _
                                                   Class_LanguageString.LangConv("Form_DLLTEST", "1216", "") & vbLf & _
                                                   Class_LanguageString.LangConv("Form_DLLTEST", "1217", "") & vbLf & _
                                                   Class_LanguageString.LangConv("Form_DLLTEST", "1218", "")
        ' Six lines, ids 1219 to 1224.
        Me.RichTextBox_IFDESC_GetProductList.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1219", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1220", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1221", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1222", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1223", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1224", "")
        ' The longest pane. It holds ids 1225 to 1265 (41 lines), the lettered ids 1265A to 1265G
        ' (7 lines), then an empty line from the doubled vbLf after 1265G, then 1266 to 1269. That
        ' makes 53 lines including the blank one.
        Me.RichTextBox_IFDESC_GetProductInfo.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1225", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1226", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1227", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1228", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1229", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1230", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1231", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1232", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1233", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1234", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1235", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1236", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1237", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1238", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1239", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1240", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1241", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1242", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1243", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1244", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1245", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1246", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1247", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1248", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1249", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1250", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1251", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1252", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1253", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1254", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1255", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1256", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1257", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1258", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1259", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1260", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1261", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1262", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1263", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1264", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1265", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1265A", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1265B", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1265C", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1265D", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1265E", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1265F", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1265G", "") & vbLf & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1266", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1267", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1268", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1269", "")
        ' Space(8) puts eight spaces before ids 1280 and 1281 so they read as indented under the
        ' line before. The padding is added here rather than in the localized text.
        Me.RichTextBox_IFDESC_GetProductTestInfo.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1275", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1276", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1277", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1278", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1279", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1280", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1281", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1282", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1283", "")
        ' Six lines, ids 1286 to 1291, with no indentation.
        Me.RichTextBox_IFDESC_GetTestInfoByID.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1286", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1287", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1288", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1289", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1290", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1291", "")
        ' Seven lines, ids 1294 to 1300; only 1298 is indented by eight spaces.
        Me.RichTextBox_IFDESC_GetProductTestData.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1294", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1295", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1296", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1297", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1298", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1299", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1300", "")
        ' The panes from GetProductType through GetWheelType each join six consecutive ids;
        ' GetPhaseType and GetTechnicalData each join seven.
        Me.RichTextBox_IFDESC_GetProductType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1303", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1304", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1305", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1306", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1307", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1308", "")
        Me.RichTextBox_IFDESC_GetBladeType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1311", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1312", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1313", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1314", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1315", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1316", "")
        Me.RichTextBox_IFDESC_GetInletType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1319", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1320", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1321", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1322", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1323", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1324", "")
        Me.RichTextBox_IFDESC_GetMaskType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1327", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1328", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1329", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1330", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1331", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1332", "")
        Me.RichTextBox_IFDESC_GetMaterialType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1334", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1335", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1336", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1337", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1338", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1339", "")
        Me.RichTextBox_IFDESC_GetWheelType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1341", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1342", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1343", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1344", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1345", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1346", "")
        Me.RichTextBox_IFDESC_GetPhaseType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1348", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1349", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1350", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1351", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1352", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1353", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1354", "")
        Me.RichTextBox_IFDESC_GetTechnicalData.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1356", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1357", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1358", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1359", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1360", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1361", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1362", "")
        ' Five plain lines (1364 to 1368), then an indented block of 24 lines (1369 to 1391 plus
        ' 1391A), then four plain lines (1392 to 1395). Adding an item to the indented block means
        ' keeping the Space(8) prefix on it.
        Me.RichTextBox_IFDESC_SearchProducts.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1364", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1365", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1366", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1367", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1368", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1369", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1370", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1371", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1372", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1373", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1374", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1375", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1376", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1377", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1378", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1379", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1380", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1381", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1382", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1383", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1384", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1385", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1386", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1387", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1388", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1389", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1390", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1391", "") & vbLf & _
                                                    Space(8) & Class_LanguageString.LangConv("Form_DLLTEST", "1391A", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1392", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1393", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1394", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1395", "")
        ' Seven lines, ids 1397 to 1403.
        Me.RichTextBox_IFDESC_GetGraph.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1397", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1398", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1399", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1400", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1401", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1402", "") & vbLf & _
                                                    Class_LanguageString.LangConv("Form_DLLTEST", "1403", "")
        ' Cleared first because the loop below appends; without this, a second call of
        ' SetDescription would double the fan-grid text.
        Me.RichTextBox_IFDESC_FanGrid.Text = ""
        ' Covers ids 1407 to 1447 inclusive, 41 lines, turning each loop number into its key, e.g.
        ' ii = 1407 gives "1407". Unlike the panes above, every line, the last included, is
        ' followed by vbLf. Id 1406, just below the range, is the one the click handlers use as
        ' the error prefix.
        For ii As Integer = 1407 To 1447
            ' The &= rebuilds the string and reassigns the control text on each pass, 41
            ' assignments in all.
            Me.RichTextBox_IFDESC_FanGrid.Text &= Class_LanguageString.LangConv("Form_DLLTEST", ii.ToString(), "") & vbLf
        Next

    End Sub


    ''' <summary>
    ''' Shows the value returned by GET_DLL_VERSION after CStr. No input or buffer is involved, and
    ''' unlike the other handlers there is no Try here.
    ''' </summary>
    Private Sub Button_GetDllVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetDllVersion.Click
        Me.RichTextBox_Return_GetDllVersion.Text = CStr(Class_MZProduct.GET_DLL_VERSION())
    End Sub

    ''' <summary>
    ''' Closing raises FormClosed, which is where a changed database path is set back.
    ''' </summary>
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs when the form loads: SetLanStr, then SetDescription, then the database-name capture
    ''' that the close handler later compares against.
    ''' </summary>
    Private Sub Form_DLLTEST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Second argument for GET_CURRENT_DBNAME, created with 4000 characters of capacity. It is
        ' local, so whatever the call writes into it is dropped when Load returns.
        Dim OldDB As New StringBuilder(4000)
        SetLanStr()
        SetDescription()
        ' m_OldDB is read later with ToString and passed back to SET_DBPATHNAME, so this call must
        ' come before any set-path click can change the database. No Try surrounds it, so an
        ' exception here escapes the Load handler.
        Class_MZProduct.GET_CURRENT_DBNAME(m_OldDB, OldDB)

    End Sub

    ''' <summary>
    ''' Sets the database recorded at load again when the text in m_NewDB differs from it. If the
    ''' last path submitted equals the original text exactly, the two match and no call is made.
    ''' </summary>
    Private Sub Form_DLLTEST_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If m_OldDB.ToString <> m_NewDB.ToString Then
            ' Nothing from this call is shown: the return value is ignored and the fresh error
            ' buffer is discarded. It has no Try, so an exception would surface while the form is
            ' closing.
            Class_MZProduct.SET_DBPATHNAME(m_OldDB.ToString, New StringBuilder(4000))
        End If
    End Sub

    ''' <summary>
    ''' Submits the path typed in the path box and records it in m_NewDB so the close handler can
    ''' tell the database was switched.
    ''' </summary>
    Private Sub Button_SET_DBPATHNAME_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SET_DBPATHNAME.Click
        Dim ErrInfo As New StringBuilder(4000)
        ' Earlier results are cleared first so a thrown exception does not leave old text beside
        ' the new message.
        Me.RichTextBox_Return_SetDBPathName.Text = ""
        Me.RichTextBox_ErrInfo_SetDBPathName.Text = ""
        Try
            ' The callee receives the path text and the ErrInfo buffer. CStr turns the returned
            ' value into display text, and any error description written into ErrInfo is shown on
            ' the next line.
            Me.RichTextBox_Return_SetDBPathName.Text = CStr(Class_MZProduct.SET_DBPATHNAME(Me.RichTextBox_DBPathName_SetDBPathName.Text, ErrInfo))
            Me.RichTextBox_ErrInfo_SetDBPathName.Text = ErrInfo.ToString()
            ' Clear then Append replaces the recorded path rather than adding to it. This runs
            ' whatever value the call returned, but is skipped when the call throws, so m_NewDB
            ' then keeps the path from the previous click.
            m_NewDB.Clear()
            m_NewDB.Append(Me.RichTextBox_DBPathName_SetDBPathName.Text)
        Catch ex As Exception
            ' The exception text appears twice: in a message box and in the return box after the
            ' localized prefix with id 1406.
            MsgBox(ex.Message)
            Me.RichTextBox_Return_SetDBPathName.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1406", "") & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Fetches a product type list for the language number typed in the language box. The callee
    ''' fills ProductType with the list and ErrInfo with any error text, and returns an integer
    ''' shown in the return box.
    ''' </summary>
    Private Sub Button_GetProductType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetProductType.Click
        ' Both output buffers start with 4000 characters of capacity for the callee to write into.
        Dim ErrInfo As New StringBuilder(4000)
        Dim ProductType As New StringBuilder(4000)
        Dim I As Integer
        ' Only an empty box is rejected, with a literal message rather than a LangConv lookup.
        ' Returning here leaves the previous results on screen, because clearing happens after
        ' this check.
        If Me.RichTextBox_Language_GetProductType.Text = "" Then
            MsgBox("Input parameters can not be NULL!", MsgBoxStyle.Exclamation)
            Return
        End If
        Me.RichTextBox_TypeList_GetProductType.Text = ""
        Me.RichTextBox_ErrInfo_GetProductType.Text = ""
        Me.RichTextBox_Return_GetProductType.Text = ""
        ' DoEvents lets the cleared boxes repaint before the call, which holds the UI thread until
        ' it returns.
        My.Application.DoEvents()

        ' The wait cursor is set only after validation, so the early return never leaves it
        ' showing. Both the success path and the caught-exception path reach the reset after the
        ' Try.
        Cursor = MyGlobal.g_WaitCursor
        Try
            ' CInt converts the language text before the call: "2" gives 2, while text such as
            ' "abc" throws. That exception lands in the Catch and is reported just like a failure
            ' of the call itself.
            I = Class_MZProduct.GET_PRODUCT_TYPE(ProductType, ErrInfo, CInt(Me.RichTextBox_Language_GetProductType.Text))
            ' The buffers are read only after the call returns; if it throws, neither the list box
            ' nor the error box is filled.
            Me.RichTextBox_TypeList_GetProductType.Text = ProductType.ToString()
            Me.RichTextBox_ErrInfo_GetProductType.Text = ErrInfo.ToString()
            Me.RichTextBox_Return_GetProductType.Text = CStr(I)
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Same localized prefix, id 1406, as the set-path handler, followed by the exception
            ' text.
            Me.RichTextBox_Return_GetProductType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1406", "") & ex.Message
        End Try
        Cursor = Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Same sequence as the product-type handler, calling GET_BLADE_TYPE with its own buffers. The
    ''' list and return boxes are named with "TYpe" and the error box with "Type"; these are the
    ''' exact control names and must be kept as written.
    ''' </summary>
    Private Sub Button_GetBladeType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetBladeType.Click
        Dim ErrInfo As New StringBuilder(4000)
        Dim BladeType As New StringBuilder(4000)
        Dim I As Integer
        ' An empty language box stops here before anything is cleared or the cursor changes.
        If Me.RichTextBox_Language_GetBladeType.Text = "" Then
            MsgBox("Input parameters can not be NULL!", MsgBoxStyle.Exclamation)
            Return
        End If
        Me.RichTextBox_TypeList_GetBladeTYpe.Text = ""
        Me.RichTextBox_ErrInfo_GetBladeType.Text = ""
        Me.RichTextBox_Return_GetBladeTYpe.Text = ""
        My.Application.DoEvents()

        Cursor = MyGlobal.g_WaitCursor
        Try
            ' Argument order matches the product-type call: the list buffer, the error buffer,
            ' then the language number from CInt, which throws on non-numeric text.
            I = Class_MZProduct.GET_BLADE_TYPE(BladeType, ErrInfo, CInt(Me.RichTextBox_Language_GetBladeType.Text))
            Me.RichTextBox_TypeList_GetBladeTYpe.Text = BladeType.ToString()
            Me.RichTextBox_ErrInfo_GetBladeType.Text = ErrInfo.ToString()
            Me.RichTextBox_Return_GetBladeTYpe.Text = CStr(I)
        Catch ex As Exception
            MsgBox(ex.Message)
            Me.RichTextBox_Return_GetBladeTYpe.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1406", "") & ex.Message
        End Try
        ' Reached after both success and a caught exception, restoring the default cursor set
        ' before the Try.
        Cursor = Windows.Forms.Cursors.Default
    End Sub

End Class
