' Lets the user pick a user-level ODBC data source whose driver is "FileMaker ODBC", enter a user
' ID and password, and confirm them with a test connection. On load, getUserDataSource fills the
' dsName list with a "-Select-" placeholder followed by matching data source names from the
' current user's registry. OK validates the fields, builds the connection string, opens and closes
' a connection, and only then passes the name and string to PRILALIO. The create button asks the
' ODBC installer to add a data source and refills the list when that call reports success. Errors
' are shown in a message box and written to the log through util.
Imports System
Imports System.Data
Imports System.Data.Odbc
Imports System.Windows.Forms
Imports Microsoft.Win32

Public Class DataSource

    Private util As New Util

    ''' <summary>
    ''' Windows ODBC installer call used by createDSN; it returns 0 on failure and a nonzero value
    ''' on success.
    ''' </summary>
    Private Declare Function SQLConfigDataSource Lib "ODBCCP32.DLL" (ByVal hwndParent As Integer, ByVal fRequest As Integer, ByVal lpszDriver As String, ByVal lpszAttributes As String) As Integer

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Try

            Dim dsNameTxt As String = dsName.Text

            Dim usrname As String = userID.Text
            Dim passwd As String = password.Text

            Dim dsnstr As String
            Dim errorMsg As String

            errorMsg = ""

            ' The placeholder is checked first, so at most one message appears. An empty password
            ' is accepted.
            If dsNameTxt = "-Select-" Then
                errorMsg = "Specify a valid datasource name"
            ElseIf usrname = "" Then
                errorMsg = "User ID must be specified"
            End If

            If Not errorMsg = "" Then
                MessageBox.Show(errorMsg, "Invalid Field value", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            ' For example, Sales, bob and x give "dsn=Sales;uid=bob;pwd=x;". Values are joined
            ' exactly as typed.
            dsnstr = "dsn=" & dsNameTxt & ";uid=" & usrname & ";pwd=" & passwd & ";"
            Dim dbcon As New OdbcConnection(dsnstr)
            ' Opening once tests the DSN and credentials. A failure goes to the catch, so neither
            ' the name nor the result is set and getDataSourceCon is not reached.
            dbcon.Open()
            dbcon.Close()

            ' The name is recorded and the form disposed before the connection string is handed
            ' over and the result is set.
            PRILALIO.applicationname = dsNameTxt
            Me.Dispose()

            PRILALIO.getDataSourceCon(dsnstr)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Error Importing", MessageBoxButtons.OK, MessageBoxIcon.Error)
            util.writeToErrorLog(ex.ToString, ex.Message)

        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        ' Cancel sends nothing to PRILALIO, so no name or connection string is recorded.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DataSource_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        getUserDataSource()

    End Sub

    Public Sub getUserDataSource()

        Try
            Dim rootKey As RegistryKey
            Dim valueName As String
            Dim dsnDriver As String

            dsName.Items.Clear()
            dsName.Items.Add("-Select-")

            dsName.Text = ""
            dsName.SelectedText = "-Select-"

            ' The key path is Software\ODBC\ODBC.INI\ODBC Data Sources under the current user. If
            ' any level is missing, the list keeps only the placeholder.
            rootKey = Registry.CurrentUser.OpenSubKey("Software")

            If Not rootKey Is Nothing Then

                rootKey = rootKey.OpenSubKey("ODBC")

                If Not rootKey Is Nothing Then

                    rootKey = rootKey.OpenSubKey("ODBC.INI")

                    If Not rootKey Is Nothing Then

                        rootKey = rootKey.OpenSubKey("ODBC Data Sources")

                        If Not rootKey Is Nothing Then
                            ' Each value name is a data source name and its data is the driver
                            ' name. Only an exact, case-sensitive "FileMaker ODBC" match is
                            ' listed.
                            Dim valueNames() As String = rootKey.GetValueNames()

                            For i As Integer = 0 To valueNames.Length - 1 Step 1

                                valueName = valueNames(i)
                                dsnDriver = CType(rootKey.GetValue(valueName), String)

                                If dsnDriver = "FileMaker ODBC" Then
                                    dsName.Items.Add(valueName)
                                End If

                            Next

                        End If

                        ' The empty catch also absorbs the error raised when the last key was
                        ' absent and rootKey is Nothing.
                        Try
                            rootKey.Close()
                        Catch
                        End Try

                    End If

                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            util.writeToErrorLog(ex.ToString, ex.Message)
            Exit Sub
        End Try
    End Sub

    Public Sub createDSN()
        Dim result As Integer

        Try
            ' Request 1 is the ODBC add-data-source request, made with no parent window.
            result = SQLConfigDataSource(0, 1, "FileMaker ODBC", "DSN=DSN_NAME")

            ' Any result other than 0 or 1 leaves the list unchanged and shows nothing.
            If result = 0 Then
                MessageBox.Show("The 'FileMaker ODBC' Driver is not registered on the local machine.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            ElseIf result = 1 Then
                getUserDataSource()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            util.writeToErrorLog(ex.ToString, ex.Message)
            Exit Sub
        End Try

    End Sub


    Private Sub createDSNButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles createDSNButton.Click
        createDSN()
    End Sub

End Class
