' Signs a user in to a remote service and then, depending on shared flags on PRILALIO, creates an
' application from loaded script text, hands a ticket to a database export, or opens the
' spreadsheet import form. Login_Load first arranges the form from PRILALIO.uploadRec and
' PRILALIO.service. Button1_Click then runs the whole path: connectivity check, name validation,
' sign-in, parsing of the reply, and the chosen follow-up step. The public field choice must be
' set before the click, because it selects both the sign-in method and the follow-up step.
Imports System.Runtime.InteropServices
Imports System.Net
Imports System.Web
Imports System.Text
Public Class Login
    Dim m As Boolean = False
    Dim responseArray As Byte()
    Dim res As String
    Dim util As New Util()
    ''' <summary>
    ''' Token text cut from the credential sign-in reply and trimmed; only the path where choice is
    ''' True sets it, and the creation requests send it as a query parameter.
    ''' </summary>
    Public authtoken As String
    ''' <summary>
    ''' Set to the name box text on every click, then replaced by the name parsed from a successful
    ''' creation reply.
    ''' </summary>
    Public app As String
    ''' <summary>
    ''' True selects the credential post and application creation; False selects generateTicket and
    ''' PRILALIO.exportToDB.
    ''' </summary>
    Public choice As Boolean
    ''' <summary>
    ''' Replaced by a fresh table on every sign-in attempt, then by the result of util.parserXml,
    ''' which the duplicate-name check looks up by the trimmed name box text.
    ''' </summary>
    Public ApplicationNameList As Hashtable

    ''' <summary>
    ''' Cancel button: disposes this form and makes PRILALIO visible again.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Dispose()
        Me.Visible = False
        PRILALIO.Visible = True
    End Sub
    ''' <summary>
    ''' Keeps only ASCII letters, digits, underscore and backspace; any other key, such as "-" or a
    ''' space, has its KeyChar replaced by Chr(0), while "a", "Z" and "7" pass unchanged.
    ''' </summary>
    Public Sub SetCharacter(ByVal kp As System.Windows.Forms.KeyPressEventArgs)
        If Not ((kp.KeyChar Like "[A-Z]") Or (kp.KeyChar Like "[a-z]") Or (kp.KeyChar Like "[0-9]") Or (kp.KeyChar = "_") Or (kp.KeyChar = vbBack)) Then
            kp.KeyChar = Chr(0)
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Try

            ' Offline check runs first, so nothing on the form or in PRILALIO changes when there
            ' is no connection.
            If Not util.IsConnectionAvailable Then
                MessageBox.Show("You are offline.Try once again with proper internet connection", "Error in Network connection", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Return
            End If
            ' Name rules apply only outside record-upload mode: an empty name and a name starting
            ' with a digit are rejected, so "2sales" fails while "sales2" passes.
            If Not PRILALIO.uploadRec Then
                If TextBox1.Text = "" Then
                    MessageBox.Show("Please Enter the Application name", "Error in creating Application", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Return
                ElseIf TextBox1.Text.Chars(0) >= "0" And TextBox1.Text.Chars(0) <= "9" Then
                    MessageBox.Show("Please Change your Application Name it will not start with the Number", "Error in creating Application", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Return
                End If

            End If
            app = TextBox1.Text
            ProgressBar1.Visible = True
            ' Progress values 5, 15, 25, 35, 50 and 70 mark the stages of sign-in and upload; the
            ' success, duplicate-name and sign-in-failure branches reset the bar to zero and hide
            ' it.
            ProgressBar1.Value = 5
            ' For one service value a fixed host replaces PRILALIO.iamUrl; the scope query is the
            ' same either way.
            Dim url As String = PRILALIO.iamUrl + "/apiauthtoken/nb/create?SCOPE=EvdezaCreator/creatorapi"
            If PRILALIO.service = "Baihui" Then
                url = "https://i.baihui.com/apiauthtoken/nb/create?SCOPE=EvdezaCreator/creatorapi"
            End If

            ' Stored on PRILALIO before sign-in, so it holds the typed name even when sign-in
            ' fails.
            PRILALIO.userLoginName = TextBox2.Text
            ' Both values are URL-encoded so that characters such as "&" or "=" in a password
            ' cannot split the form body.
            Dim param As String = "PASSWORD=" & HttpUtility.UrlEncode(TextBox3.Text) & "&EMAIL_ID=" & HttpUtility.UrlEncode(TextBox2.Text)
            Dim res1 As String = ""
            ' This local hides the class field of the same name, so the field is never set by this
            ' handler. It starts empty: the ticket path leaves it so, and a refused ticket sign-in
            ' then reaches the general message below.
            Dim res As String = ""
            If choice Then
                res = util.getResponseFromUrl(url, param)
                Try
                    ' The token lies between "AUTHTOKEN=" (10 characters) and "RESULT=". For
                    ' "AUTHTOKEN=abc123\nRESULT=FALSE", authindex is 0, resindex 17, length 7, so
                    ' authtok is "abc123\n" and res1 is exactly "FALSE". A reply without either
                    ' marker, or with fewer than 5 characters after "RESULT=", throws into the
                    ' catch below.
                    Dim resindex As Integer = res.IndexOf("RESULT=")
                    Dim authindex As Integer = res.IndexOf("AUTHTOKEN=")
                    Dim length As Integer = resindex - authindex - 10
                    Dim authtok As String = res.Substring(authindex + 10, length)

                    res1 = res.Substring(resindex + 7, 5)
                    ' The limit text overrides the 5-character result so the shared success test
                    ' below treats it as a failure.
                    If res.Contains("EXCEEDED_MAXIMUM_ALLOWED_AUTHTOKENS") Then
                        res1 = "EXCEEDED_MAXIMUM_ALLOWED_AUTHTOKENS"
                    End If
                    authtoken = authtok.Trim()
                Catch ex As Exception
                    ' Sets PRILALIO.logfile, then sends the raw reply with the exception; the
                    ' handler stops here without touching the progress bar.
                    PRILALIO.logfile = True
                    util.SendErrorMessagetoServer("Logincredential-click:" & res, ex)
                    MessageBox.Show("Unable to Login. Please contact support@helpdesk.example for assistance.", "", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Return
                End Try



            Else

                ' Ticket path: whatever generateTicket returns counts as success unless it is
                ' "FALSE" or the limit text.
                res1 = util.generateTicket(TextBox2.Text, TextBox3.Text)


            End If

            m = False
            ApplicationNameList = New Hashtable()
            ' Success means res1 is neither "FALSE" nor the limit text, on both sign-in paths.
            If Not res1 = "FALSE" And Not res1 = "EXCEEDED_MAXIMUM_ALLOWED_AUTHTOKENS" Then

                ' Outside record-upload mode the user gets application creation or database
                ' export; in record-upload mode the spreadsheet import form opens instead.
                If Not PRILALIO.uploadRec Then

                    If choice Then
                        Try

                            Dim appurl As String = PRILALIO.creatorUrl & "/api/xml/applications/scope=creatorapi&serviceName=migrationTool&authtoken=" & authtoken
                            Dim expr As String = "/response/result/application_list/applications/application"
                            ApplicationNameList.Clear()
                            ApplicationNameList = util.parserXml(appurl, expr, "application_name", "link_name", "application", False, False)
                            ' A name that is not in the table yields Nothing, which VB compares as
                            ' equal to an empty string, so only a name already present with a
                            ' non-empty value blocks creation; the name box is then cleared for a
                            ' new entry.
                            If (ApplicationNameList(Trim(TextBox1.Text)) <> "") Then
                                MessageBox.Show("There is already exists an application with the same name. Try giving a different name.", "Error in creating Application", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                                TextBox1.Text = ""
                                ProgressBar1.Value = 0
                                ProgressBar1.Visible = False
                                Return
                            End If
                            Dim content As StringBuilder
                            ProgressBar1.Value = 15
                            content = PRILALIO.loadfile()
                            ProgressBar1.Value = 25
                            ' The script text from PRILALIO.loadfile goes into the body as
                            ' pagecontent, followed by the scope and token.
                            Dim Postdata As String = "layoutType=-1&createType=script&appAccess=private&deploy=true&scriptaction=parse&import=pasteData&redirect=false&pagecontent=" & content.ToString & "&scope=creatorapi&authtoken=" & authtoken
                            ProgressBar1.Value = 35
                            Dim created As String
                            Dim myurl As String = PRILALIO.creatorUrl & "/importScript.do?simpleimport=true&filetype=" & PRILALIO.toolType
                            ProgressBar1.Value = 50
                            Dim response As String

                            response = util.getResponseFromUrl(myurl, Postdata)
                            ProgressBar1.Value = 70
                            Dim arr() As String
                            ' A reply whose first comma-separated field is "result=FAILURE" has
                            ' its second field shown as the error text.
                            arr = Split(response, ",")
                            If Trim(arr(0)).Equals("result=FAILURE") Then
                                MessageBox.Show(arr(1), "Error Message", MessageBoxButtons.OK)

                            Else
                                ' Status is the text between the first "=" and the first line
                                ' feed. For "result=SUCCESS\nname=myapp\n", created is "SUCCESS"
                                ' and app becomes "myapp", read between the last "=" and the last
                                ' line feed. A reply with no line feed after its first "=" throws
                                ' into the generic catch.
                                created = response.Substring(response.IndexOf("=") + 1, (response.IndexOf(ControlChars.Lf)) - (response.IndexOf("=") + 1))
                                Dim msg As String
                                created = Trim(created)
                                If Trim(created).Equals("SUCCESS") Then
                                    app = response.Substring(response.LastIndexOf("=") + 1, response.LastIndexOf(ControlChars.Lf) - (response.LastIndexOf("=") + 1))
                                    app = Trim(app)
                                    TextBox1.Text = ""
                                    TextBox2.Text = ""
                                    TextBox3.Text = ""
                                    ProgressBar1.Value = 0
                                    ProgressBar1.Visible = False
                                    ' The form is cleared before PRILALIO.transferdata runs, so a
                                    ' later sign-in starts empty.
                                    PRILALIO.transferdata()
                                Else
                                    ' A reply starting with "result" shows only the text after its
                                    ' last "="; any other reply is shown whole. A reply shorter
                                    ' than six characters throws here.
                                    If response.Substring(0, 6) = "result" Then
                                        msg = response.Substring(response.LastIndexOf("=") + 1, response.Length - 1 - response.LastIndexOf("="))
                                    Else
                                        msg = response
                                    End If
                                    ' Hides this form, then re-enables and raises PRILALIO so the
                                    ' user can fix the script and try again.
                                    Me.Visible = False
                                    MessageBox.Show(msg, "Please resolve the error and try again", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                                    PRILALIO.Enabled = True
                                    PRILALIO.Visible = True
                                    PRILALIO.BringToFront()
                                End If
                            End If
                        Catch ex As WebException
                            ' Network failures during listing or upload are handled here rather
                            ' than by the outer handler; a service value matching none of the
                            ' three branches shows no message, and the form is disposed either
                            ' way.
                            util.writeToErrorLog(ex.ToString(), ex.Message)
                            If PRILALIO.service = "Evdeza" Then
                                MessageBox.Show("Unable to upload. Please contact support@helpdesk.example for assistance.", "", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                            ElseIf PRILALIO.service = "Baihui" Then
                                MessageBox.Show("Unable to upload. Please contact Baihui support for assistance.", "", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                            ElseIf PRILALIO.service = "Skydesk" Then
                                MessageBox.Show("Unable to upload. Please contact SkyDesk support for assistance.", "", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                            End If
                            Me.Dispose()
                            PRILALIO.BringToFront()
                        Catch ex As Exception
                            ' Every other failure in creation, including the substring errors
                            ' above, is logged and disposed in the same way.
                            util.writeToErrorLog(ex.ToString(), ex.Message)
                            If PRILALIO.service = "Evdeza" Then
                                MessageBox.Show("Unable to upload. Please contact support@helpdesk.example for assistance.", "", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                            ElseIf PRILALIO.service = "Baihui" Then
                                MessageBox.Show("Unable to upload. Please contact Baihui support for assistance.", "", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                            ElseIf PRILALIO.service = "Skydesk" Then
                                MessageBox.Show("Unable to upload. Please contact SkyDesk support for assistance.", "", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                            End If
                            Me.Dispose()
                            PRILALIO.BringToFront()
                        Finally
                        End Try
                    Else
                        ' Passes the ticket result on to the export.
                        PRILALIO.exportToDB(res1)
                    End If

                Else
                    ' Record-upload mode: hides this form and relabels the import button for two
                    ' service values; other services keep its existing text.
                    Me.Visible = False

                    XlsDataImport.Visible = True
                    If PRILALIO.service = "Baihui" Then
                        XlsDataImport.uplodbutton.Text = "Upload to Baihui Creator"
                    ElseIf PRILALIO.service = "Skydesk" Then
                        XlsDataImport.uplodbutton.Text = "Upload to SkyDesk Creator"
                    End If


                End If
            Else

                ' Checks run in order: token limit first, then unknown user or wrong password,
                ' then sign-in that needs the web page, else the general message.
                util.writeToErrorLog(res, res)
                If res.Contains("=EXCEEDED_MAXIMUM_ALLOWED_AUTHTOKENS") Then
                    MessageBox.Show("Authtoken limit has been reached, delete the oldest then try again or contact support@helpdesk.example for assistance.", "Login error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Else
                    If res.Contains("=NO_SUCH_USER") Or res.Contains("=INVALID_PASSWORD") Then
                        MessageBox.Show("Username or Password is incorrect", "Invalid Username and Password", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Else
                        If res.Contains("=WEB_LOGIN_REQUIRED") Then
                            MessageBox.Show("Check whether TFA has been enabled, then try again or contact support@helpdesk.example for assistance.", "Login error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        Else
                            MessageBox.Show("Error occurred while log in, try again or contact support@helpdesk.example for assistance.", "Login error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        End If
                    End If
                End If
                ' Only the credentials are cleared; the application name stays for the next
                ' attempt.
                TextBox2.Focus()
                TextBox2.Text = ""
                TextBox3.Text = ""
                ProgressBar1.Value = 0
                ProgressBar1.Visible = False


            End If

        Catch ex As WebException
            ' Only WebException is caught here; any other exception raised outside the inner
            ' handlers leaves this click handler.
            util.writeToErrorLog(ex.ToString(), ex.Message)
            MessageBox.Show("Proxy Authentication is required or network is disabled", "Enter the proxy or check the network connection", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    ''' <summary>
    ''' In record-upload mode the name panel is hidden and the form shrinks. Otherwise the name is
    ''' taken from PRILALIO.applicationname after its last backslash, with spaces removed:
    ''' "folder\My Sales" becomes "MySales". With no backslash, LastIndexOf gives -1 and nothing is
    ''' cut.
    ''' </summary>
    Private Sub Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If PRILALIO.uploadRec Then
            loginpanel.Location = New Point(12, 25)
            buttonPanel.Location = New Point(12, 142)
            Me.Size = New Size(300, 230)
            appnamePanel.Visible = False
            Button1.Text = "Sign In "
        Else
            TextBox1.Text = PRILALIO.applicationname
            TextBox1.Text = TextBox1.Text.Remove(0, TextBox1.Text.LastIndexOf("\") + 1)
            TextBox1.Text = TextBox1.Text.Replace(" ", "")
        End If
        ' Two service values get their own icon, title, panel caption and tooltips; any other
        ' value keeps the form's existing ones.
        If PRILALIO.service = "Baihui" Then
            Me.Icon = My.Resources.favicon_baihui
            Me.Text = "Baihui Login"
            loginpanel.Text = "Baihui Credentials"
            ToolTip1.SetToolTip(TextBox2, "Enter the BAIHUI Creator User Name")
            ToolTip1.SetToolTip(Button1, "Migrate to Baihui Cloud")
        ElseIf PRILALIO.service = "Skydesk" Then
            Me.Icon = My.Resources.favicon_fuji
            Me.Text = "SkyDesk Login"
            loginpanel.Text = "SkyDesk Credentials"
            ToolTip1.SetToolTip(TextBox2, "Enter the SkyDesk Creator User Name")
            ToolTip1.SetToolTip(Button1, "Migrate to SkyDesk Cloud")
        End If

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
