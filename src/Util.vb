''' <summary>
''' Shared helpers of the forms: the error log and the calls to the service.
''' </summary>
Public Class Util

    ''' <summary>
    ''' The program's error log, one dated line per entry.
    ''' </summary>
    Public Shared ReadOnly errorLogPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "ZALVEREX", "ErrorLog.txt")

    Public Sub writeToErrorLog(ByVal where As String, ByVal message As String)
        Try
            Directory.CreateDirectory(Path.GetDirectoryName(errorLogPath))
            File.AppendAllText(errorLogPath, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & where & " " & message & Environment.NewLine)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Posts param as form data to url and returns the reply text.
    ''' </summary>
    Public Function getResponseFromUrl(ByVal url As String, ByVal param As String) As String
        Using client As New WebClient()
            client.Encoding = Encoding.UTF8
            client.Headers(HttpRequestHeader.ContentType) = "application/x-www-form-urlencoded"
            Return client.UploadString(url, "POST", param)
        End Using
    End Function

    ''' <summary>
    ''' Reads the XML at url and maps the keyTag text of each node that xpath selects and that is
    ''' named nodeName to its valueTag text. keyIsAttribute and valueIsAttribute read the tag from
    ''' an attribute of the node instead of a child element.
    ''' </summary>
    Public Function parserXml(ByVal url As String, ByVal xpath As String, ByVal keyTag As String, ByVal valueTag As String, ByVal nodeName As String, ByVal keyIsAttribute As Boolean, ByVal valueIsAttribute As Boolean) As Hashtable
        Dim table As New Hashtable
        Dim doc As New XmlDocument
        Using client As New WebClient()
            client.Encoding = Encoding.UTF8
            doc.LoadXml(client.DownloadString(url))
        End Using
        For Each node As XmlNode In doc.SelectNodes(xpath)
            If node.Name = nodeName Then
                table(nodeText(node, keyTag, keyIsAttribute)) = nodeText(node, valueTag, valueIsAttribute)
            End If
        Next
        Return table
    End Function

    Private Function nodeText(ByVal node As XmlNode, ByVal tag As String, ByVal isAttribute As Boolean) As String
        Dim item As XmlNode = If(isAttribute, CType(node.Attributes(tag), XmlNode), node.Item(tag))
        Return If(item Is Nothing, "", item.InnerText)
    End Function

    ''' <summary>
    ''' True when the sign-in service answers at all, whatever its status code.
    ''' </summary>
    Public Function IsConnectionAvailable() As Boolean
        Try
            Dim request As WebRequest = WebRequest.Create(PRILALIO.iamUrl)
            request.Timeout = 10000
            request.GetResponse().Close()
            Return True
        Catch ex As WebException
            Return ex.Response IsNot Nothing
        End Try
    End Function

    Public Sub SendErrorMessagetoServer(ByVal message As String, ByVal exception As Exception)
        writeToErrorLog(message, exception.ToString)
        Try
            getResponseFromUrl(PRILALIO.creatorUrl & "/migrationtool/reportError.do", "message=" & HttpUtility.UrlEncode(message & vbLf & exception.ToString))
        Catch ex As Exception
            writeToErrorLog("Util-SendErrorMessagetoServer:", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Signs in at iamUrl for a ticket: the ticket, or "FALSE" when the sign-in is refused.
    ''' </summary>
    Public Function generateTicket(ByVal user As String, ByVal password As String) As String
        Dim param As String = "LOGIN_ID=" & HttpUtility.UrlEncode(user) & "&PASSWORD=" & HttpUtility.UrlEncode(password) & "&FROM_AGENT=true&servicename=EvdezaReports"
        Dim reply As String = getResponseFromUrl(PRILALIO.iamUrl & "/login", param)
        For Each line As String In reply.Split(ControlChars.Lf)
            If line.StartsWith("TICKET=") And reply.Contains("RESULT=TRUE") Then
                Return line.Substring(7).Trim()
            End If
        Next
        Return "FALSE"
    End Function
End Class
