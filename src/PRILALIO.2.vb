Imports ZALVEREX.ImportMetaData
Imports ZALVEREX.Exportdb
Imports System.Collections.Specialized
Imports System.Net
Imports Microsoft.VisualBasic.FileIO
Imports System.Text
Imports ZALVEREX.Util
Imports System.Data.OleDb

Partial Public Class PRILALIO
    Inherits System.Windows.Forms.Form

    Public Class relation
        Public parentform As String
        Public parentfield As String
        Public chilform As String
        Public childfield As String
    End Class

    ''' <summary>
    ''' Walks from a child form to its parent relation. A form already recorded in cyc is in a
    ''' lookup cycle, which is broken by turning its lookup field back into plain text.
    ''' </summary>
    Private Sub cyclicFunction(ByVal childFrm As String, ByVal loopstop As Boolean)
        Dim p, i, j As Integer
        If loopstop = False Then
            If cycChildForm.Contains(childFrm) Then
                ' p indexes rel, so cycChildForm must list child forms in the same order as rel.
                p = cycChildForm.IndexOf(childFrm)
                If cyc.Contains(childFrm) Then
                    For i = 0 To frmcount - 1
                        If frm(i).formname = childFrm Then
                            For j = 0 To frm(i).fldcount - 1
                                If frm(i).flddt(j).fldname = rel(p).childfield Then
                                    ' Clearing the child form and the lookup flag together removes
                                    ' this relation from the cycle. The field keeps its name but
                                    ' loses its lookup type.
                                    rel(p).chilform = ""
                                    frm(i).flddt(j).look = False
                                    frm(i).flddt(j).datatype = "Single Line Text"
                                    Exit For
                                End If
                            Next
                            Exit For
                        End If
                    Next
                    loopstop = True
                Else
                    If cycChildForm.Contains(rel(p).parentform) Then
                        cyc.Add(childFrm)
                    End If
                    loopstop = True
                End If
            Else
                loopstop = True
            End If
            cyclicFunction(rel(p).parentform, loopstop)
        End If
    End Sub
    ''' <summary>
    ''' Marks fields as primary keys. It uses the OLE DB Primary_Keys schema columns TABLE_NAME (2),
    ''' COLUMN_NAME (3) and PK_NAME (7).
    ''' </summary>
    Private Sub getprimary()
        Try
            Dim objdt As DataTable
            Dim i, j As Integer
            objdt = con.GetOleDbSchemaTable(OleDbSchemaGuid.Primary_Keys, Nothing)
            Dim objdr As DataTableReader = objdt.CreateDataReader()
            While objdr.Read()
                ' Only constraints named "PrimaryKey" count, so keys with any other name leave
                ' prim False.
                If objdr.GetString(7) = "PrimaryKey" Then
                    For i = 0 To frmcount - 1
                        ' Matching uses display names (formdisp, disname), not the upload names,
                        ' because the schema reports source table and column names.
                        If frm(i).formdisp = objdr.GetString(2) Then
                            For j = 0 To frm(i).fldcount - 1
                                If frm(i).flddt(j).disname = objdr.GetString(3) Then
                                    frm(i).flddt(j).prim = True
                                    Exit For
                                End If
                            Next
                            Exit For
                        End If
                    Next
                End If
            End While
        Catch ex As Exception
            util.writeToErrorLog("PRILALIO-getprimary:", ex.Message)
        End Try
    End Sub
    Private Sub lookuprelation_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lookuprelation.Click
        Try
            Me.Enabled = False
            LOOKUP.Show()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub SaveToDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        uploadRec = False
        fordb()
    End Sub

    Private Sub fordb()
        ' choice False marks the new-database path. The existing-application path sets it True.
        Login.Label3.Text = "Database Name     :"
        Login.Button1.Text = "Upload to Evdeza Reports"
        Login.AcceptButton = Login.Button1
        Login.choice = False
        Login.Visible = True
    End Sub
    ''' <summary>
    ''' Creates the database, then uploads one CSV per form. Logout always runs afterwards, whether
    ''' the upload succeeded or failed.
    ''' </summary>
    Public Sub exportToDB(ByVal ticket As String)
        Dim client As System.Net.WebClient
        Dim response As Byte()
        Dim dbcreated As Boolean = False
        Try
            Login.Enabled = False
            client = New System.Net.WebClient()
            Dim data As Byte() = System.Text.Encoding.ASCII.GetBytes("q=InTheory")
            response = client.UploadData("https://reports.evdeza.com/ZDBDatabaseActionMI.ma?ZDBACTION=CREATEDBFROMSCRATCH&SUBREQUEST=XMLHTTP&OPTION=scratch&ZDBFILENAME=&DBNAME=" + Login.TextBox1.Text + "&ticket=" + ticket, "POST", data)
            ' Set only after the create call returns, so the catch can tell a failed create from a
            ' failed table upload.
            dbcreated = True
            Login.ProgressBar1.Value = 50
            For frmno As Integer = 0 To frmcount - 1
                Dim sb As New StringBuilder
                ' Header create
                For fldno As Integer = 0 To frm(frmno).fldcount - 1
                    Dim s As String = frm(frmno).flddt(fldno).fldname
                    ' Every value is quoted and inner quotes are doubled, as in standard CSV. For
                    ' example, a"b becomes "a""b".
                    s = s.Replace("""", """""") ' Replace double quotes in original value with 2 double quotes
                    s = """" + s + """"
                    sb.Append(s + ",")
                Next
                ' Drops the trailing comma left by the loop.
                sb.Remove(sb.Length - 1, 1)
                sb.AppendLine("")
                'Row Values
                For rowno As Integer = 0 To ds.Tables(frm(frmno).formname).Rows.Count - 1
                    For fldno As Integer = 0 To frm(frmno).fldcount - 1
                        ' Values are read by column position, so the dataset table's columns must
                        ' be in the same order as flddt.
                        Dim s As String = ds.Tables(frm(frmno).formname).Rows(rowno).Item(fldno).ToString()
                        s = s.Replace("""", """""") ' Replace double quotes in original value with 2 double quotes
                        s = """" + s + """"
                        sb.Append(s + ",")
                    Next
                    sb.Remove(sb.Length - 1, 1)
                    sb.AppendLine("")
                Next
                Dim nvcollect As New NameValueCollection
                nvcollect.Add("EVDEZA_IMPORT_TYPE", "APPEND")
                nvcollect.Add("EVDEZA_CREATE_TABLE", "true")
                nvcollect.Add("EVDEZA_AUTO_IDENTIFY", "true")
                nvcollect.Add("EVDEZA_ON_IMPORT_ERROR", "SKIPROW")
                ' The whole CSV for the table goes as one form field, so the request size grows
                ' with the row count.
                nvcollect.Add("EVDEZA_IMPORT_DATA", sb.ToString)
                Dim client1 As New WebClient()
                Dim csvUrl As String = "https://reports.evdeza.com/api/" & Login.TextBox2.Text & "/" & Login.TextBox1.Text & "/" & frm(frmno).formname & "?EVDEZA_ACTION=import&EVDEZA_API_KEY=YOUR_API_KEY&EVDEZA_API_VERSION=1.0&ticket=" & ticket & "&EVDEZA_OUTPUT_FORMAT=XML"
                Dim response1 = client1.UploadValues(csvUrl, nvcollect)
                ' Stays at 80 after each table and only jumps to 99 when all uploads are done.
                Login.ProgressBar1.Value = 80
            Next
            Login.ProgressBar1.Value = 99
            Login.Enabled = True
            Login.TextBox1.Text = ""
            Login.TextBox2.Text = ""
            Login.TextBox3.Text = ""
            Me.Enabled = True
            Login.Visible = False
            Login.ProgressBar1.Value = 0
            MessageBox.Show("Database is successfully created into your Evdeza Reports.", "Successfully migrated", MessageBoxButtons.OK, MessageBoxIcon.Information)
            status = True
        Catch ex As Net.WebException
            ' The create-failed message is shown only when the failure came before dbcreated was
            ' set. A failed table upload is only logged.
            If dbcreated = False Then
                MessageBox.Show("There is already exists an Database with the same name. Try giving a different name.", "Error in creating Application", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Login.Enabled = True
            Login.ProgressBar1.Value = 0
            Login.ProgressBar1.Visible = False
            Login.TextBox1.Text = ""
            Login.TextBox2.Text = ""
            Login.TextBox3.Text = ""
            util.writeToErrorLog("PrilaLio-exportToDB:", ex.Message)
        End Try
        Try
            ' An empty ticket or "FALSE" means there is no session, so logout is skipped.
            If Not ticket = "" And Not ticket = "FALSE" Then
                Dim logoutUrl As String = iamUrl + "/logout?ticket=" + ticket + "&FROM_AGENT=true"
                Dim response2 As String = util.getResponseFromUrl(logoutUrl, "")
            End If
        Catch ex As Exception
            util.writeToErrorLog(ex.ToString, ex.Message)
        End Try

    End Sub
    Private Sub Formdg_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Formdg.Rows(e.RowIndex).Selected = True
    End Sub

    Private Sub datatype_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles datatype.Leave
        Try
            If chk = True Then
                ' The grid row indexes are used directly as the frm and flddt indexes, so both
                ' grids must be in model order.
                frm(Formdg.CurrentRow.Index).flddt(Fielddg.CurrentRow.Index).datatype = datatype.Text
                Fielddg.CurrentCell.Value = datatype.Text
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tblname = ""
        forImport("Access", "Icon")
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        uploadRec = False
        ' The token is read from the current Login instance, so it has to be deleted before
        ' Login.Dispose.
        deleteAuthtoken()
        Login.Dispose()
        forexporttocreator()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        uploadRec = False
        Login.Dispose()
        fordb()
    End Sub
    Private Sub AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AToolStripMenuItem.Click
        If service = "Skydesk" Then
            System.Diagnostics.Process.Start("https://www.skydesk.jp/en/apps/creator/help/migration/ms-access-and-excel-migration-tool.html")
        Else
            System.Diagnostics.Process.Start("https://www.evdeza.com/creator/help/migration/ms-access-and-excel-migration-tool.html#Migrate_MS_Access/Excel_Applications_to_Creator")
        End If
    End Sub
    Private Sub HelpToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If service = "Skydesk" Then
            System.Diagnostics.Process.Start("https://www.skydesk.jp/en/apps/creator/help/migration/ms-access-and-excel-migration-tool.html")
        Else
            System.Diagnostics.Process.Start("https://www.evdeza.com/creator/help/migration/ms-access-and-excel-migration-tool.html#Migrate_MS_Access/Excel_Applications_to_Creator")
        End If
    End Sub
    Private Sub AboutTopicsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutTopicsToolStripMenuItem1.Click
        AboutBox1.Show()
    End Sub
    Private Sub ImportXLSDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tblname = ""
        forImport("Excel", "Menu")
    End Sub

    Private Sub InANewApplicationToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        uploadRec = False
        deleteAuthtoken()
        Login.Dispose()
        forexporttocreator()
    End Sub
    Private Sub InAnExistingApplicationToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        uploadRec = True
        Login.choice = True
        ' A stored token means the user is already signed in, so the data import form opens
        ' without a new sign-in.
        If Login.authtoken <> "" Then
            If Login.Visible = True Then
                ' Login is enabled just long enough to raise it, then locked again so an upload in
                ' progress can't be disturbed.
                Login.Enabled = True
                Login.BringToFront()
                Login.Enabled = False
                Login.ProgressBar1.Enabled = True
            ElseIf XlsDataImport.Visible = True Then
                XlsDataImport.BringToFront()
            Else
                XlsDataImport.Visible = True
            End If
        Else
            If Login.Visible = True Then
                Login.BringToFront()
            Else
                Login.Visible = True
            End If
        End If
    End Sub

    Private Sub Formdg_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        tblname = Formdg.CurrentCell.Value
    End Sub
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        deleteAuthtoken()
    End Sub
    ''' <summary>
    ''' Runs when the form closes and before a new application is started. Errors are only logged,
    ''' so closing is never blocked.
    ''' </summary>
    Private Sub deleteAuthtoken()
        Try
            Dim authtoken As String = Login.authtoken 'Used to retain autherisation token across forms
            If authtoken <> "" Then
                Dim authurl As String = iamUrl + "/apiauthtoken/delete?AUTHTOKEN=" + authtoken
                Dim response As String = util.getResponseFromUrl(authurl, "")
            End If
        Catch ex As Exception
            util.writeToErrorLog(ex.ToString, ex.Message)
        End Try
    End Sub
    Private Sub ImportFileMakerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tblname = ""
        If DataSource.Visible = True Then
            DataSource.BringToFront()
        Else
            DataSource.Visible = True
        End If
    End Sub

    Private Sub filemakerhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If service = "Skydesk" Then
            System.Diagnostics.Process.Start("https://www.skydesk.jp/en/apps/creator/help/migration/filemaker-migration-tool.html")
        Else
            System.Diagnostics.Process.Start("https://www.evdeza.com/creator/help/migration/ms-access-and-excel-migration-tool.html#Migrate_MS_Access/Excel_Applications_to_Creator")
        End If
    End Sub

    Private Sub Panel12_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel12.Paint

    End Sub

    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click

    End Sub

    Public Class Form
        Public formname As String
        Public formdisp As String
        Public fldcount As Integer
        ''' <summary>
        ''' flddt(10) has 11 slots. The constructor resizes it to no + 1 slots, and the loops only
        ''' use 0 to fldcount - 1.
        ''' </summary>
        Public flddt(10) As field

        Public Sub New(ByVal str As String, ByVal no As Integer)
            With Me
                ' Strips the quotes and the trailing $ from sheet-style names. For example,
                ' "'Sheet 1$'" becomes "'Sheet 1$", then "Sheet 1$", then "Sheet 1".
                .formdisp = str.TrimEnd("'"c).TrimStart("'"c).TrimEnd("$"c)
            End With
            fldcount = no
            ReDim flddt(no)
        End Sub

        Public Sub New()
        End Sub

        Public Class field
            Public fldname As String
            Public disname As String
            Public datatype As String
            Public def As String
            Public [type] As String = ""
            Public desc As String
            Public option1 As String
            Public link As String
            Public prim As Boolean = False
            Public req As Boolean = False
            Public priv As Boolean = False
            Public look As Boolean = False
            Public opt As Boolean
            Public dp As Integer = 2
        End Class
    End Class

End Class
