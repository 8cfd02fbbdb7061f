' Stand-in for the Evdeza services that ZALVEREX talks to (the sign-in service, Evdeza Creator and
' Evdeza Reports), which can't be had here. It is not those services: it answers only the calls
' that ZALVEREX makes, in the forms that ZALVEREX reads, keeps everything in memory and prints one
' line per change. The users are read from a file (users.txt: e-mail, tab, password).
' Run it with: mono EvdezaService.exe <port> [users file]; it listens on 127.0.0.1 only.

Public Class Program
    Public Shared Sub Main(ByVal args() As String)
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8085)
        Dim service As New Service(If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "users.txt")))
        service.Start(port)
        Console.WriteLine("Evdeza stand-in listening on http://127.0.0.1:" & port & "/")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Class

Public Class Field
    Public Name, Display, Type, Parent, Description, DefaultValue, Choices As String
    Public Required, Unique, AdminOnly As Boolean
    Public Decimals As Integer

    ''' <summary>
    ''' The field as the log shows it: name, type and the properties that are set, e.g.
    ''' "Floor Decimal unique required default 1 decimals 0".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Name & " " & Type & If(Type = "Lookup", " of " & Parent, "") &
            If(Description <> "", " description """ & Description & """", "") &
            If(Choices <> "", " choices " & Choices, "") &
            If(Unique, " unique", "") & If(Required, " required", "") & If(AdminOnly, " admin only", "") &
            If(DefaultValue <> "", " default " & DefaultValue, "") &
            If({"Decimal", "Percent", "Currency"}.Contains(Type), " decimals " & Decimals, "")
    End Function
End Class

Public Class AppForm
    Public Name, Display As String
    Public Fields As New List(Of Field)
    Public Records As New List(Of Dictionary(Of String, String))
End Class

Public Class Application
    Public Name, Link, Owner As String
    Public Forms As New List(Of AppForm)
End Class

Public Class Service
    Public ReadOnly Users As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    ''' <summary>
    ''' Each auth token and ticket that is signed in, and its user.
    ''' </summary>
    Public ReadOnly Tokens As New Dictionary(Of String, String)
    Public ReadOnly Applications As New List(Of Application)
    ''' <summary>
    ''' The Reports databases by "user/name": each table's rows, the first row its header.
    ''' </summary>
    Public ReadOnly Databases As New Dictionary(Of String, Dictionary(Of String, List(Of String())))(StringComparer.OrdinalIgnoreCase)

    Private Shared ReadOnly types As String() = {"Single Line Text", "Multi Line Text", "Email", "HyperLink (URL)", "Number", "Decimal", "Percent", "Currency", "Combo box (Dropdown)", "Radio button", "Multi Select Checkbox", "Multi Select List", "Date", "Date Time", "Lookup", "Checkbox (Decision box)"}
    Private listener As HttpListener

    Public Sub New(ByVal usersFile As String)
        For Each line As String In File.ReadAllLines(usersFile)
            If line <> "" And Not line.StartsWith("#") Then
                Users(line.Split(ControlChars.Tab)(0)) = line.Split(ControlChars.Tab)(1)
            End If
        Next
    End Sub

    Public Sub Start(ByVal port As Integer)
        listener = New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim worker As New Threading.Thread(AddressOf serve) With {.IsBackground = True}
        worker.Start()
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Private Sub serve()
        Do
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Dim status As Integer = 200
            Dim reply As String
            Try
                Dim form As NameValueCollection
                Using reader As New StreamReader(context.Request.InputStream, Encoding.UTF8)
                    form = HttpUtility.ParseQueryString(reader.ReadToEnd())
                End Using
                form.Add(context.Request.QueryString)
                SyncLock Me
                    reply = answer(context.Request.Url.AbsolutePath, form, status)
                End SyncLock
            Catch ex As Exception
                status = 500
                reply = ex.Message
            End Try
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(reply)
            context.Response.StatusCode = status
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub

    Private Sub log(ByVal text As String)
        Console.WriteLine(DateTime.Now.ToString("HH:mm:ss") & " " & text)
    End Sub

    Private Function userOf(ByVal token As String) As String
        Return If(token IsNot Nothing AndAlso Tokens.ContainsKey(token), Tokens(token), Nothing)
    End Function

    Private Function answer(ByVal path As String, ByVal form As NameValueCollection, ByRef status As Integer) As String
        Dim parts As String() = path.Trim("/"c).Split("/"c)
        Select Case True
            Case path = "/apiauthtoken/nb/create"
                Return signIn(form("EMAIL_ID"), form("PASSWORD"), "AUTHTOKEN")
            Case path = "/login"
                Return signIn(form("LOGIN_ID"), form("PASSWORD"), "TICKET")
            Case path = "/apiauthtoken/delete"
                Return signOut(form("AUTHTOKEN"))
            Case path = "/logout"
                Return signOut(form("ticket"))
            Case path = "/migrationtool/reportError.do"
                log("error report: " & form("message"))
                Return "RESULT=TRUE"
            Case path = "/importScript.do"
                Return importScript(form("pagecontent"), userOf(form("authtoken")))
            Case path = "/ZDBDatabaseActionMI.ma"
                Return createDatabase(form("DBNAME"), userOf(form("ticket")), status)
            Case parts.Length = 4 AndAlso parts(0) = "api" AndAlso parts(1) = "xml" AndAlso parts(2) = "applications"
                Return applicationsXml(userOf(HttpUtility.ParseQueryString(parts(3))("authtoken")), status)
            Case parts.Length = 5 AndAlso parts(0) = "api" AndAlso parts(1) = "xml" AndAlso parts(3) = "formsandviews"
                Return formsXml(userOf(HttpUtility.ParseQueryString(parts(4))("authtoken")), parts(2), status)
            Case parts.Length = 8 AndAlso parts(0) = "api" AndAlso parts(2) = "xml" AndAlso parts(4) = "form" AndAlso parts(6) = "record" AndAlso parts(7) = "add"
                Return addRecord(userOf(form("authtoken")), parts(1), parts(3), parts(5), form)
            Case parts.Length = 4 AndAlso parts(0) = "api"
                Return importTable(userOf(form("ticket")), parts(1), parts(2), parts(3), form, status)
        End Select
        status = 404
        Return "No such call: " & path
    End Function

    ''' <summary>
    ''' A new auth token or ticket for a known user with the right password.
    ''' </summary>
    Private Function signIn(ByVal user As String, ByVal password As String, ByVal kind As String) As String
        If user Is Nothing OrElse Not Users.ContainsKey(user) Then
            Return "CAUSE=NO_SUCH_USER" & vbLf & "RESULT=FALSE" & vbLf
        ElseIf Users(user) <> password Then
            Return "CAUSE=INVALID_PASSWORD" & vbLf & "RESULT=FALSE" & vbLf
        End If
        Dim token As String = Guid.NewGuid().ToString("N")
        Tokens(token) = user
        log(kind.ToLower() & " issued to " & user)
        Return kind & "=" & token & vbLf & "RESULT=TRUE" & vbLf
    End Function

    Private Function signOut(ByVal token As String) As String
        If token IsNot Nothing AndAlso Tokens.Remove(token) Then
            log("signed out: " & token)
        End If
        Return "RESULT=TRUE" & vbLf
    End Function

    Private Function failure(ByRef status As Integer, ByVal code As Integer, ByVal message As String) As String
        status = code
        Return message
    End Function

    Private Function applicationsXml(ByVal user As String, ByRef status As Integer) As String
        If user Is Nothing Then
            Return failure(status, 401, "Invalid authtoken")
        End If
        Return New XElement("response", New XElement("result", New XElement("application_list", New XElement("applications",
            From a In Applications Where a.Owner = user
            Select New XElement("application", New XElement("application_name", a.Name), New XElement("link_name", a.Link)))))).ToString()
    End Function

    Private Function formsXml(ByVal user As String, ByVal link As String, ByRef status As Integer) As String
        Dim app As Application = Applications.FirstOrDefault(Function(a) a.Owner = user And a.Link = link)
        If app Is Nothing Then
            Return failure(status, 404, "No application " & link)
        End If
        Return New XElement("response", New XElement("result", New XElement("application", New XElement("formlist",
            From f In app.Forms Select New XElement("form", New XElement("displayname", f.Display), New XElement("componentname", f.Name)))))).ToString()
    End Function

    ''' <summary>
    ''' Creates an application from ZALVEREX's script: tab-separated lines "application", name;
    ''' "form", name, display name; "field", name, display name, type, description, required,
    ''' unique, private, default, decimal points, choices, lookup form, lookup field.
    ''' </summary>
    Private Function importScript(ByVal script As String, ByVal user As String) As String
        If user Is Nothing Then
            Return "result=FAILURE,Invalid authtoken"
        End If
        Dim app As New Application With {.Owner = user}
        Dim current As AppForm = Nothing
        For Each line As String In If(script, "").Split(ControlChars.Lf)
            Dim f As String() = line.Split(ControlChars.Tab)
            If line = "" Then
                Continue For
            ElseIf f(0) = "application" And f.Length = 2 Then
                app.Name = f(1)
            ElseIf f(0) = "form" And f.Length = 3 Then
                current = New AppForm With {.Name = f(1), .Display = f(2)}
                app.Forms.Add(current)
            ElseIf f(0) = "field" And f.Length = 13 AndAlso current IsNot Nothing AndAlso types.Contains(f(3)) Then
                current.Fields.Add(New Field With {.Name = f(1), .Display = f(2), .Type = f(3), .Description = f(4), .Required = f(5) = "True",
                    .Unique = f(6) = "True", .AdminOnly = f(7) = "True", .DefaultValue = f(8), .Decimals = CInt(f(9)), .Choices = f(10), .Parent = f(11) & "." & f(12)})
            Else
                Return "result=FAILURE,The script can't be read at: " & line
            End If
        Next
        If String.IsNullOrEmpty(app.Name) Then
            Return "result=FAILURE,The script names no application"
        End If
        For Each f As Field In app.Forms.SelectMany(Function(x) x.Fields).Where(Function(x) x.Type = "Lookup")
            Dim target As String() = f.Parent.Split("."c)
            If Not app.Forms.Any(Function(x) x.Name = target(0) AndAlso x.Fields.Any(Function(y) y.Name = target(1))) Then
                Return "result=FAILURE,The lookup field " & f.Name & " has no form and field to look up"
            End If
        Next
        app.Link = Text.RegularExpressions.Regex.Replace(app.Name.ToLower(), "[^a-z0-9_]", "_")
        If Applications.Any(Function(a) a.Owner = user And a.Link = app.Link) Then
            Return "result=FAILURE,An application named " & app.Name & " already exists"
        End If
        Applications.Add(app)
        log("application " & app.Link & " created for " & user & ": " & String.Join("; ", app.Forms.Select(Function(x) x.Name & " (" & String.Join(", ", x.Fields) & ")")))
        Return "result=SUCCESS" & vbLf & "link_name=" & app.Link & vbLf
    End Function

    Private Function errorXml(ByVal message As String) As String
        Return New XElement("response", New XElement("errorlist", New XElement("error", New XElement("code", 2899), New XElement("message", message)))).ToString()
    End Function

    Private Function addRecord(ByVal user As String, ByVal owner As String, ByVal link As String, ByVal formName As String, ByVal form As NameValueCollection) As String
        If user Is Nothing OrElse Not String.Equals(user, owner, StringComparison.OrdinalIgnoreCase) Then
            Return errorXml("Invalid authtoken for " & owner)
        End If
        Dim app As Application = Applications.FirstOrDefault(Function(a) a.Owner = user And a.Link = link)
        Dim target As AppForm = app?.Forms.FirstOrDefault(Function(f) f.Name = formName)
        If target Is Nothing Then
            Return errorXml("No form " & formName & " in the application " & link)
        End If
        Dim record As New Dictionary(Of String, String)
        For Each key As String In form.AllKeys.Where(Function(k) k <> "authtoken" And k <> "scope")
            If Not target.Fields.Any(Function(f) f.Name = key) Then
                Return errorXml("No field " & key & " in the form " & formName)
            End If
            record(key) = form(key)
        Next
        target.Records.Add(record)
        log("record added to " & link & "/" & formName & ": " & String.Join(", ", record.Select(Function(kv) kv.Key & "=" & kv.Value)))
        Return New XElement("response", New XElement("result", New XElement("form", New XAttribute("name", formName), New XElement("add", New XElement("status", "Success"))))).ToString()
    End Function

    Private Function createDatabase(ByVal name As String, ByVal user As String, ByRef status As Integer) As String
        If user Is Nothing Then
            Return failure(status, 401, "Invalid ticket")
        ElseIf Databases.ContainsKey(user & "/" & name) Then
            Return failure(status, 400, "A database named " & name & " already exists")
        End If
        Databases(user & "/" & name) = New Dictionary(Of String, List(Of String()))
        log("database " & name & " created for " & user)
        Return New XElement("response", New XElement("result", "Database created")).ToString()
    End Function

    ''' <summary>
    ''' Appends the CSV rows to a table of the database, making the table from the header first.
    ''' </summary>
    Private Function importTable(ByVal user As String, ByVal owner As String, ByVal name As String, ByVal table As String, ByVal form As NameValueCollection, ByRef status As Integer) As String
        If user Is Nothing OrElse Not String.Equals(user, owner, StringComparison.OrdinalIgnoreCase) Then
            Return failure(status, 401, "Invalid ticket for " & owner)
        ElseIf Not Databases.ContainsKey(user & "/" & name) Then
            Return failure(status, 404, "No database " & name)
        End If
        Dim rows As New List(Of String())
        Using parser As New FileIO.TextFieldParser(New StringReader(If(form("EVDEZA_IMPORT_DATA"), "")))
            parser.SetDelimiters(",")
            parser.HasFieldsEnclosedInQuotes = True
            Do Until parser.EndOfData
                rows.Add(parser.ReadFields())
            Loop
        End Using
        Dim tables As Dictionary(Of String, List(Of String())) = Databases(user & "/" & name)
        If tables.ContainsKey(table) Then
            rows.RemoveAt(0)
            tables(table).AddRange(rows)
        Else
            tables(table) = rows
            rows = rows.Skip(1).ToList()
        End If
        log("table " & name & "/" & table & ": " & rows.Count & " rows imported")
        For Each row As String() In rows
            log("  " & String.Join(" | ", row))
        Next
        Return New XElement("response", New XElement("result", New XElement("importSummary", New XElement("successRowCount", rows.Count)))).ToString()
    End Function
End Class
