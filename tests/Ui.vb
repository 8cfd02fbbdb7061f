Imports System.IO.Compression
Imports System.Reflection

''' <summary>
''' Test helper: each test starts from fresh forms, and the modal windows that the program opens are
''' answered from a timer, as a user would: a message box is read and closed, a file dialog opens
''' FileToOpen or is cancelled when it is Nothing.
''' </summary>
Public MustInherit Class UiTest
    ''' <summary>
    ''' "caption: text" of each message box shown, in order.
    ''' </summary>
    Public Shared Messages As New List(Of String)
    Public Shared FileToOpen As String
    Private Shared WithEvents ticker As Timer

    Protected Sub New()
        Messages.Clear()
        FileToOpen = Nothing
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        With ZALVEREX.My.MyProject.Forms
            .PRILALIO = Nothing
            .Login = Nothing
            .XlsDataImport = Nothing
            .DataSource = Nothing
            .Input = Nothing
            .LOOKUP = Nothing
        End With
        If ticker Is Nothing Then
            ticker = New Timer With {.Interval = 100}
            ticker.Start()
        End If
    End Sub

    ''' <summary>
    ''' The stand-in of the Evdeza services, hosted in the tests' process on a free port.
    ''' </summary>
    Protected Shared ReadOnly Service As New EvdezaService.Service(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "users.txt"))
    Protected Shared ReadOnly ServiceUrl As String = startService()

    Private Shared Function startService() As String
        Dim port = FreePort()
        Service.Start(port)
        Return "http://127.0.0.1:" & port
    End Function

    Protected Shared Function FreePort() As Integer
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
    End Function

    ''' <summary>
    ''' Shows the main window with the service addresses pointing at the stand-in, and imports a CSV
    ''' file (of that name and text).
    ''' </summary>
    Protected Sub ImportCsv(ByVal name As String, ByVal text As String)
        ImportFile(TempFile(name, text))
    End Sub

    Protected Sub ImportFile(ByVal path As String)
        Main.Show()
        Main.iamUrl = ServiceUrl
        Main.creatorUrl = ServiceUrl
        Main.reportsUrl = ServiceUrl
        FileToOpen = path
        Main.ImportXLSDatabaseToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Fills in the open Login window and clicks its sign-in button.
    ''' </summary>
    Protected Shared Sub SignIn(ByVal appName As String, ByVal user As String, ByVal password As String)
        With ZALVEREX.My.MyProject.Forms.Login
            Assert.True(.Visible)
            .TextBox1.Text = appName
            .TextBox2.Text = user
            .TextBox3.Text = password
            .Button1.PerformClick()
        End With
    End Sub

    Protected ReadOnly Property Main As ZALVEREX.PRILALIO
        Get
            Return ZALVEREX.My.MyProject.Forms.PRILALIO
        End Get
    End Property

    Private Shared Sub answer(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            Select Case f.GetType().Name
                Case "MessageBoxForm"
                    Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                    Messages.Add(f.Text & ": " & text)
                    f.Close()
                Case "DialogForm"
                    If FileToOpen IsNot Nothing Then
                        controls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileToOpen
                    End If
                    controls(f).OfType(Of Button).First(Function(b) b.Text = If(FileToOpen Is Nothing, "Cancel", "Open")).PerformClick()
            End Select
        Next
    End Sub

    Private Shared Function controls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(controls(c)))
    End Function

    ''' <summary>
    ''' A workbook of two sheets, written as Excel writes it: shared strings and numbers.
    ''' </summary>
    Protected Shared Function Workbook() As String
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "people.xlsx")
        IO.File.Delete(path)
        Dim ns = "xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"""
        Dim rels = "xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships"""
        Dim parts As New Dictionary(Of String, String) From {
            {"xl/workbook.xml", $"<workbook {ns} {rels}><sheets><sheet name=""Staff List"" sheetId=""1"" r:id=""rId1""/><sheet name=""Rooms"" sheetId=""2"" r:id=""rId2""/></sheets></workbook>"},
            {"xl/_rels/workbook.xml.rels", "<Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Target=""worksheets/sheet1.xml""/><Relationship Id=""rId2"" Target=""/xl/worksheets/sheet2.xml""/></Relationships>"},
            {"xl/sharedStrings.xml", $"<sst {ns}><si><t>Full Name</t></si><si><t>Salary</t></si><si><t>Ann</t></si><si><t>Bob</t></si></sst>"},
            {"xl/worksheets/sheet1.xml", $"<worksheet {ns}><sheetData><row r=""1""><c r=""A1"" t=""s""><v>0</v></c><c r=""B1"" t=""s""><v>1</v></c></row><row r=""2""><c r=""A2"" t=""s""><v>2</v></c><c r=""B2""><v>1200.5</v></c></row><row r=""3""><c r=""A3"" t=""s""><v>3</v></c><c r=""B3""><v>900</v></c></row></sheetData></worksheet>"},
            {"xl/worksheets/sheet2.xml", $"<worksheet {ns}><sheetData><row r=""1""><c r=""A1"" t=""inlineStr""><is><t>Room</t></is></c></row><row r=""2""><c r=""A2"" t=""inlineStr""><is><t>Blue</t></is></c></row></sheetData></worksheet>"}}
        Using zip = ZipFile.Open(path, ZipArchiveMode.Create)
            For Each p In parts
                Using w As New IO.StreamWriter(zip.CreateEntry(p.Key).Open())
                    w.Write(p.Value)
                End Using
            Next
        End Using
        Return path
    End Function

    Protected Shared Function TempFile(ByVal name As String, ByVal text As String) As String
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), name)
        IO.File.WriteAllText(path, text)
        Return path
    End Function
End Class
