' Imports an Access database, an Excel workbook or CSV file, or a FileMaker ODBC source into
' in-memory forms (frm) and their tables (ds), lets the user edit the forms and fields in two
' grids, and uploads them through the shared Login window. Every import path reads its tables into
' DataTables and passes them to loadTables, which resets frm, frmcount, rel, cycChildForm and ds
' before building one Form per table. For Access, getprimary and getrelations then run on the
' still-open connection to mark primary keys and turn foreign keys into lookups, with
' cyclicFunction breaking lookup cycles. showForms and showFields fill the grids, and each
' property control writes back into currentField(). Uploading either posts each table as CSV
' (exportToDB) or builds an application script (loadfile) and adds rows one record at a time
' (transferdata, sendRecords).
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

    ''' <summary>
    ''' One foreign-key relation: childfield of chilform is a lookup to parentfield of parentform.
    ''' addRelation stores it at the same index k in rel and cycChildForm, and every loop over
    ''' relations runs over cycChildForm.Count.
    ''' </summary>
    Public Class relation
        Public parentform As String
        Public parentfield As String
        Public chilform As String
        Public childfield As String
    End Class

    ''' <summary>
    ''' Walks up from a child form through the parent of its first relation (IndexOf finds the
    ''' first), recording each form passed in cyc, and turns the lookup back into text when the walk
    ''' reaches a form already in cyc. Example: rel(0) makes A a child of B and rel(1) makes B a
    ''' child of A. A walk from A adds A, then B, then meets A again, so rel(0) is cleared and A's
    ''' field becomes text. The walk for rel(1) then stops at once, because A is no longer in
    ''' cycChildForm, so B keeps its lookup to A.
    ''' </summary>
    Private Sub cyclicFunction(ByVal childFrm As String, ByVal loopstop As Boolean)
        Dim p, i, j As Integer
        If loopstop = False Then
            ' A form that is no relation's child cannot close a cycle, so the walk ends here.
            If cycChildForm.Contains(childFrm) Then
                p = cycChildForm.IndexOf(childFrm)
                ' Meeting a form already in cyc means the walk has come back to where it started.
                If cyc.Contains(childFrm) Then
                    For i = 0 To frmcount - 1
                        If frm(i).formname = childFrm Then
                            For j = 0 To frm(i).fldcount - 1
                                If frm(i).flddt(j).fldname = rel(p).childfield Then
                                    ' Clearing the child form (in rel and cycChildForm) and the
                                    ' lookup flag together removes this relation from the cycle, so
                                    ' that later walks end here. The field keeps its name but loses
                                    ' its lookup type.
                                    rel(p).chilform = ""
                                    cycChildForm(p) = ""
                                    frm(i).flddt(j).look = False
                                    frm(i).flddt(j).datatype = "Single Line Text"
                                    Exit For
                                End If
                            Next
                            Exit For
                        End If
                    Next
                    ' The next call sees loopstop True and returns without doing anything.
                    loopstop = True
                Else
                    ' The walk goes on to the parent while it is a child form too.
                    If cycChildForm.Contains(rel(p).parentform) Then
                        cyc.Add(childFrm)
                    Else
                        loopstop = True
                    End If
                End If
            Else
                loopstop = True
            End If
            ' The recursion always makes one more call; once loopstop is True, that call does
            ' nothing.
            cyclicFunction(rel(p).parentform, loopstop)
        End If
    End Sub
    ''' <summary>
    ''' Marks primary-key fields from the Primary_Keys schema of the open Access connection con, so
    ''' it must run after loadTables and before con is closed. Tables are matched by formdisp and
    ''' columns by disname, which are the source names. Any error is only logged.
    ''' </summary>
    Private Sub getprimary()
        Try
            Dim objdt As DataTable
            Dim i, j As Integer
            objdt = con.GetOleDbSchemaTable(OleDbSchemaGuid.Primary_Keys, Nothing)
            Dim objdr As DataTableReader = objdt.CreateDataReader()
            While objdr.Read()
                ' In the OLE DB Primary_Keys rowset, column 7 is PK_NAME, 2 is TABLE_NAME and 3 is
                ' COLUMN_NAME. Only keys whose name is "PrimaryKey" are taken.
                If objdr.GetString(7) = "PrimaryKey" Then
                    For i = 0 To frmcount - 1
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
    ''' <summary>
    ''' This window stays disabled while the LOOKUP window is open. Errors are ignored.
    ''' </summary>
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

    ''' <summary>
    ''' Readies the shared Login window for the reports path: choice False, in contrast to
    ''' forexporttocreator, and the label asks for a database name.
    ''' </summary>
    Private Sub fordb()
        Login.Label3.Text = "Database Name     :"
        Login.Button1.Text = "Upload to Evdeza Reports"
        Login.AcceptButton = Login.Button1
        Login.choice = False
        Login.Visible = True
    End Sub
    ''' <summary>
    ''' Creates a database named by Login.TextBox1, then uploads each form's table to it as CSV
    ''' text, one request per form. The header row holds the fldname values and each data row holds
    ''' the ds values by column position. Every value is quoted and its quotes doubled, so He said
    ''' "hi" becomes "He said ""hi""". Whatever the outcome, the ticket is then logged out.
    ''' </summary>
    Public Sub exportToDB(ByVal ticket As String)
        Dim client As System.Net.WebClient
        Dim dbcreated As Boolean = False
        Try
            Login.Enabled = False
            client = New System.Net.WebClient()
            Dim data As Byte() = System.Text.Encoding.ASCII.GetBytes("q=InTheory")
            ' WebClient throws on an error reply, so dbcreated stays False and the catch shows the
            ' create message.
            client.UploadData(reportsUrl + "/ZDBDatabaseActionMI.ma?ZDBACTION=CREATEDBFROMSCRATCH&SUBREQUEST=XMLHTTP&OPTION=scratch&ZDBFILENAME=&DBNAME=" + Login.TextBox1.Text + "&ticket=" + ticket, "POST", data)
            dbcreated = True
            Login.ProgressBar1.Value = 50
            For frmno As Integer = 0 To frmcount - 1
                Dim sb As New StringBuilder
                ' Header create
                For fldno As Integer = 0 To frm(frmno).fldcount - 1
                    Dim s As String = frm(frmno).flddt(fldno).fldname
                    s = s.Replace("""", """""") ' Replace double quotes in original value with 2 double quotes
                    s = """" + s + """"
                    sb.Append(s + ",")
                Next
                sb.Remove(sb.Length - 1, 1)
                sb.AppendLine("")
                'Row Values
                For rowno As Integer = 0 To ds.Tables(frm(frmno).formname).Rows.Count - 1
                    For fldno As Integer = 0 To frm(frmno).fldcount - 1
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
                nvcollect.Add("EVDEZA_IMPORT_DATA", sb.ToString)
                Dim client1 As New WebClient()
                Dim csvUrl As String = reportsUrl & "/api/" & Login.TextBox2.Text & "/" & Login.TextBox1.Text & "/" & frm(frmno).formname & "?EVDEZA_ACTION=import&EVDEZA_API_KEY=YOUR_API_KEY&EVDEZA_API_VERSION=1.0&ticket=" & ticket & "&EVDEZA_OUTPUT_FORMAT=XML"
                client1.UploadValues(csvUrl, nvcollect)
                ' The bar stays at 80 from the first table on, until all are sent.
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
            ' status True records that the whole upload succeeded.
            status = True
        Catch ex As Exception
            ' The create-failed message is shown only when the failure came before dbcreated was
            ' set. A failed table upload gets the upload message, and the tables after it are not
            ' sent.
            If dbcreated = False Then
                MessageBox.Show("There is already exists an Database with the same name. Try giving a different name.", "Error in creating Application", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Unable to upload. Please contact support@helpdesk.example for assistance.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Login.Enabled = True
            Login.ProgressBar1.Value = 0
            Login.ProgressBar1.Visible = False
            Login.TextBox1.Text = ""
            Login.TextBox2.Text = ""
            Login.TextBox3.Text = ""
            util.writeToErrorLog("PrilaLio-exportToDB:", ex.Message)
        End Try
        ' Runs after success and failure alike. An empty ticket or "FALSE" skips the logout.
        Try
            If Not ticket = "" And Not ticket = "FALSE" Then
                Dim logoutUrl As String = iamUrl + "/logout?ticket=" + ticket + "&FROM_AGENT=true"
                util.getResponseFromUrl(logoutUrl, "")
            End If
        Catch ex As Exception
            util.writeToErrorLog(ex.ToString, ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Double-clicking any cell selects its whole row.
    ''' </summary>
    Private Sub Formdg_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Formdg.CellDoubleClick
        Formdg.Rows(e.RowIndex).Selected = True
    End Sub

    ''' <summary>
    ''' chk is True only while the combo covers a Data Type cell (Fielddg_CellEnter), so leaving it
    ''' at any other time saves nothing. The choice goes both into the field and into the grid cell.
    ''' Errors, such as a missing current row, are ignored.
    ''' </summary>
    Private Sub datatype_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles datatype.Leave
        Try
            If chk = True Then
                frm(Formdg.CurrentRow.Index).flddt(Fielddg.CurrentRow.Index).datatype = datatype.Text
                Fielddg.CurrentCell.Value = datatype.Text
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        tblname = ""
        forImport("Access", "Icon")
    End Sub

    ''' <summary>
    ''' Deletes the earlier token and disposes Login. The next use of the default Login instance
    ''' therefore makes a new window for the creator path.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        uploadRec = False
        deleteAuthtoken()
        Login.Dispose()
        forexporttocreator()
    End Sub

    ''' <summary>
    ''' Like ToolStripButton2, but opens the reports path through fordb.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        uploadRec = False
        deleteAuthtoken()
        Login.Dispose()
        fordb()
    End Sub
    ''' <summary>
    ''' Opens the help page in the default browser, with one page per service.
    ''' </summary>
    Private Sub AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AToolStripMenuItem.Click
        If service = "Skydesk" Then
            System.Diagnostics.Process.Start("https://www.skydesk.jp/en/apps/creator/help/migration/ms-access-and-excel-migration-tool.html")
        Else
            System.Diagnostics.Process.Start("https://www.evdeza.com/creator/help/migration/ms-access-and-excel-migration-tool.html#Migrate_MS_Access/Excel_Applications_to_Creator")
        End If
    End Sub
    Private Sub HelpToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripButton.Click
        If service = "Skydesk" Then
            System.Diagnostics.Process.Start("https://www.skydesk.jp/en/apps/creator/help/migration/ms-access-and-excel-migration-tool.html")
        Else
            System.Diagnostics.Process.Start("https://www.evdeza.com/creator/help/migration/ms-access-and-excel-migration-tool.html#Migrate_MS_Access/Excel_Applications_to_Creator")
        End If
    End Sub
    Private Sub AboutTopicsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutTopicsToolStripMenuItem1.Click
        AboutBox1.Show()
    End Sub
    Private Sub ImportXLSDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportXLSDatabaseToolStripMenuItem.Click
        tblname = ""
        forImport("Excel", "Menu")
    End Sub

    Private Sub InANewApplicationToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InANewApplicationToolStripMenuItem.Click
        uploadRec = False
        deleteAuthtoken()
        Login.Dispose()
        forexporttocreator()
    End Sub
    ''' <summary>
    ''' Upload into an existing application. When a token is kept from an earlier login, the login
    ''' step is skipped and XlsDataImport is shown. Otherwise Login is shown.
    ''' </summary>
    Private Sub InAnExistingApplicationToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InAnExistingApplicationToolStripMenuItem.Click
        uploadRec = True
        Login.choice = True
        If Login.authtoken <> "" Then
            If Login.Visible = True Then
                ' Login is enabled just long enough to be brought to the front, then disabled
                ' again, with its progress bar left enabled.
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

    ''' <summary>
    ''' tblname holds the value of the clicked form cell. Every import command clears it.
    ''' </summary>
    Private Sub Formdg_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Formdg.CellContentClick
        tblname = Formdg.CurrentCell.Value
    End Sub
    ''' <summary>
    ''' Closing this window, including through Exit, deletes the auth token.
    ''' </summary>
    Private Sub PRILALIO_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        deleteAuthtoken()
    End Sub
    ''' <summary>
    ''' Asks the accounts service to delete Login.authtoken when there is one. Errors are only
    ''' logged.
    ''' </summary>
    Private Sub deleteAuthtoken()
        Try
            Dim authtoken As String = Login.authtoken 'Used to retain autherisation token across forms
            If authtoken <> "" Then
                Dim authurl As String = iamUrl + "/apiauthtoken/delete?AUTHTOKEN=" + authtoken
                util.getResponseFromUrl(authurl, "")
            End If
        Catch ex As Exception
            util.writeToErrorLog(ex.ToString, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' FileMaker import goes through the DataSource window, which is brought forward if it is
    ''' already open.
    ''' </summary>
    Private Sub ImportFileMakerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportFileMakerToolStripMenuItem.Click
        tblname = ""
        If DataSource.Visible = True Then
            DataSource.BringToFront()
        Else
            DataSource.Visible = True
        End If
    End Sub

    Private Sub filemakerhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles filemakerhelp.Click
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

    Private Sub ImportMDBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportMDBToolStripMenuItem.Click
        tblname = ""
        forImport("Access", "Menu")
    End Sub

    ''' <summary>
    ''' Closing raises Closing, which deletes the auth token.
    ''' </summary>
    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads a setting of App.config's appSettings. An empty or missing value keeps the built-in
    ''' address.
    ''' </summary>
    Private Function setting(ByVal key As String, ByVal builtIn As String) As String
        Dim value As String = System.Configuration.ConfigurationManager.AppSettings(key)
        ' A key missing from appSettings reads as Nothing, so both missing and empty values give
        ' builtIn.
        Return If(String.IsNullOrEmpty(value), builtIn, value)
    End Function

    ''' <summary>
    ''' Asks for an Access database, or an Excel workbook or CSV file, and imports its tables. The
    ''' earlier import is dropped only once the new file has been read.
    ''' </summary>
    Public Sub forImport(ByVal kind As String, ByVal from As String)
        Dim dialog As New OpenFileDialog
        If kind = "Access" Then
            dialog.Filter = "MS Access Database (*.mdb;*.accdb)|*.mdb;*.accdb"
        Else
            dialog.Filter = "Excel Workbook (*.xls;*.xlsx)|*.xls;*.xlsx|CSV File (*.csv)|*.csv"
        End If
        ' Cancelling the dialog leaves the earlier import untouched.
        If dialog.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        Try
            Dim tables As New List(Of DataTable)
            Dim file As String = dialog.FileName
            ' The file is taken as CSV only by its extension.
            Dim csv As Boolean = file.ToLower().EndsWith(".csv")
            If kind = "Access" Then
                ' ACE opens both formats; Jet only the older .mdb.
                Dim provider As String = If(file.ToLower().EndsWith(".accdb"), "Microsoft.ACE.OLEDB.12.0", "Microsoft.Jet.OLEDB.4.0")
                ' con is kept as a field because getprimary and getrelations read schemas through
                ' it after the tables are loaded.
                con = New OleDbConnection("Provider=" & provider & ";Data Source=" & file)
                con.Open()
                ' The fourth restriction, TABLE_TYPE = "TABLE", leaves out views and system
                ' tables.
                Dim names As DataTable = con.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
                For Each row As DataRow In names.Rows
                    Dim dt As New DataTable(row("TABLE_NAME").ToString())
                    ' Brackets let table names that contain spaces work in the query.
                    da = New OleDbDataAdapter("SELECT * FROM [" & dt.TableName & "]", con)
                    da.Fill(dt)
                    tables.Add(dt)
                Next
            ElseIf csv Then
                readCsv(file, tables)
            Else
                readExcel(file, tables)
            End If
            ' An empty CSV file or a workbook with no usable sheet gives this error, and the
            ' earlier import stays.
            If tables.Count = 0 Then
                Throw New Exception("No table was found in " & file)
            End If
            ' csvFileType and applicationname change only after the file has been read.
            csvFileType = csv
            applicationname = IO.Path.GetFileName(file)
            ' loadTables must come first, since getprimary and getrelations find forms in frm by
            ' formdisp.
            loadTables(tables, kind)
            If kind = "Access" Then
                getprimary()
                getrelations()
                con.Close()
            End If
            showForms()
        Catch ex As Exception
            ' con can be left from an earlier Access import. Closing an already closed
            ' OleDbConnection does nothing.
            If con IsNot Nothing Then con.Close()
            MessageBox.Show(ex.Message, "Error Importing", MessageBoxButtons.OK, MessageBoxIcon.Error)
            util.writeToErrorLog("PRILALIO-forImport-" & from & ":", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' One table named after the file: the first line holds the column names.
    ''' </summary>
    Private Sub readCsv(ByVal file As String, ByVal tables As List(Of DataTable))
        Using parser As New TextFieldParser(file)
            parser.TextFieldType = FieldType.Delimited
            parser.SetDelimiters(",")
            parser.HasFieldsEnclosedInQuotes = True
            If parser.EndOfData Then
                Return
            End If
            Dim dt As New DataTable(IO.Path.GetFileNameWithoutExtension(file))
            ' ReadFields returns strings, so every CSV column is typed String and columnType makes
            ' each one Single Line Text.
            For Each name As String In parser.ReadFields()
                dt.Columns.Add(name)
            Next
            Do Until parser.EndOfData
                ' A line with more fields than the header has columns makes Rows.Add throw, which
                ' ends the import.
                dt.Rows.Add(parser.ReadFields())
            Loop
            tables.Add(dt)
        End Using
    End Sub

    ''' <summary>
    ''' One table per worksheet through Excel, late bound: the used range's first row holds the
    ''' column names. The values keep the types Excel gives them.
    ''' </summary>
    Private Sub readExcel(ByVal file As String, ByVal tables As List(Of DataTable))
        ' Excel is driven late bound, so no interop reference is needed; each member call is
        ' resolved at run time.
        Dim excel As Object = CreateObject("Excel.Application")
        Dim book As Object = excel.Workbooks.Open(file)
        Try
            For Each sheet As Object In book.Worksheets
                ' Value of a range of several cells is a 2-D array whose lower bounds come from
                ' Excel. LBound is read rather than assumed.
                Dim cells As Object = sheet.UsedRange.Value
                ' An empty sheet has no values and a single cell is no array: neither is a table.
                If TypeOf cells Is Object(,) Then
                    Dim dt As New DataTable(sheet.Name)
                    Dim top As Integer = LBound(cells, 1)
                    Dim left As Integer = LBound(cells, 2)
                    For c As Integer = left To UBound(cells, 2)
                        ' Two header cells with the same text make Columns.Add throw a
                        ' DuplicateNameException.
                        dt.Columns.Add(CStr(cells(top, c)), GetType(Object))
                    Next
                    For r As Integer = top + 1 To UBound(cells, 1)
                        Dim row As DataRow = dt.NewRow()
                        For c As Integer = left To UBound(cells, 2)
                            ' Empty cells stay DBNull, which columnType skips when it infers the
                            ' type.
                            If cells(r, c) IsNot Nothing Then row(c - left) = cells(r, c)
                        Next
                        dt.Rows.Add(row)
                    Next
                    tables.Add(dt)
                End If
            Next
        Finally
            ' The workbook is closed without saving and Excel is quit, even when reading a sheet
            ' fails.
            book.Close(False)
            excel.Quit()
        End Try
    End Sub

    ''' <summary>
    ''' Drops the earlier import and makes one form per source table, for every kind of source.
    ''' Each table moves into ds under the form's name, its columns in field order.
    ''' </summary>
    Private Sub loadTables(ByVal tables As List(Of DataTable), ByVal kind As String)
        ' The grids go first: clearing one ends an edit, which is stored in its form.
        Formdg.Rows.Clear()
        Fielddg.Rows.Clear()
        ds.Tables.Clear()
        ' frm and rel hold indexes 0 to 50, so each holds 51 entries.
        ReDim frm(50)
        ReDim rel(50)
        frmcount = 0
        ' A new cycChildForm starts its Count at 0, and addRelation uses that Count as the next
        ' rel index.
        cycChildForm = New ArrayList
        toolType = kind
        For Each dt As DataTable In tables
            ' The Form constructor trims quotes and a trailing $ from the table name: 'Sheet 1$'
            ' becomes the display name Sheet 1, and toName makes the form name Sheet_1.
            Dim f As New Form(dt.TableName, dt.Columns.Count)
            f.formname = toName(f.formdisp)
            For i As Integer = 0 To dt.Columns.Count - 1
                f.flddt(i) = New Form.field
                f.flddt(i).disname = dt.Columns(i).ColumnName
                f.flddt(i).fldname = toName(dt.Columns(i).ColumnName)
                f.flddt(i).datatype = columnType(dt.Columns(i))
            Next
            ' The table is stored in ds under the form name, which is how exportToDB, transferdata
            ' and renameForm find it. Two sources that map to the same name, such as "Order Items"
            ' and "Order-Items", make Tables.Add throw.
            dt.TableName = f.formname
            ds.Tables.Add(dt)
            frm(frmcount) = f
            frmcount += 1
        Next
    End Sub

    ''' <summary>
    ''' A name of letters, digits and underscores: every other character becomes an underscore.
    ''' </summary>
    Private Function toName(ByVal source As String) As String
        ' Trims the text first, then replaces each character outside the set, so " Unit Price ($)
        ' " becomes "Unit_Price____". Letters outside A to Z also become underscores.
        Return System.Text.RegularExpressions.Regex.Replace(source.Trim(), "[^A-Za-z0-9_]", "_")
    End Function

    ''' <summary>
    ''' The data type combo's item for a column. A column of a worksheet has no type of its own, so
    ''' the type that all its values share is used, and text where they differ.
    ''' </summary>
    Private Function columnType(ByVal col As DataColumn) As String
        Dim t As Type = col.DataType
        ' Only Excel columns are typed Object. Excel numbers arrive as Double, so a column of
        ' whole numbers still gives "Decimal".
        If t Is GetType(Object) Then
            ' A column with only empty cells keeps t as Nothing. Its type code is then Empty,
            ' which falls through to Single Line Text.
            t = Nothing
            For Each row As DataRow In col.Table.Rows
                If Not IsDBNull(row(col)) Then
                    If t Is Nothing Then
                        t = row(col).GetType()
                    ElseIf t IsNot row(col).GetType() Then
                        Return "Single Line Text"
                    End If
                End If
            Next
        End If
        Select Case Type.GetTypeCode(t)
            Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32, TypeCode.Int64, TypeCode.UInt64
                Return "Number"
            Case TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                Return "Decimal"
            Case TypeCode.DateTime
                Return "Date Time"
            Case TypeCode.Boolean
                Return "Checkbox (Decision box)"
        End Select
        Return "Single Line Text"
    End Function

    ''' <summary>
    ''' Reads the Access foreign keys into lookups, then breaks the lookup cycles.
    ''' </summary>
    Private Sub getrelations()
        ' Each row of the OLE DB Foreign_Keys rowset names one pair of columns, PK_* in the parent
        ' table and FK_* in the child table. Tables are matched by formdisp, the source name.
        Dim keys As DataTable = con.GetOleDbSchemaTable(OleDbSchemaGuid.Foreign_Keys, Nothing)
        For Each key As DataRow In keys.Rows
            Dim parent As Form = Nothing, child As Form = Nothing
            For i As Integer = 0 To frmcount - 1
                If frm(i).formdisp = key("PK_TABLE_NAME").ToString() Then parent = frm(i)
                If frm(i).formdisp = key("FK_TABLE_NAME").ToString() Then child = frm(i)
            Next
            ' A key whose table was not imported adds no relation.
            If parent IsNot Nothing And child IsNot Nothing Then
                ' flddt has one more slot than fldcount, and that slot is Nothing. The IsNot
                ' Nothing checks skip it.
                For Each pf As Form.field In parent.flddt
                    For Each cf As Form.field In child.flddt
                        If pf IsNot Nothing AndAlso cf IsNot Nothing AndAlso pf.disname = key("PK_COLUMN_NAME").ToString() AndAlso cf.disname = key("FK_COLUMN_NAME").ToString() Then
                            addRelation(parent, pf, child, cf)
                        End If
                    Next
                Next
            End If
        Next
        ' Relations cleared by an earlier walk have chilform "" and are skipped. cyc starts empty
        ' for each walk.
        For k As Integer = 0 To cycChildForm.Count - 1
            If rel(k).chilform <> "" Then
                cyc = New ArrayList
                cyclicFunction(cycChildForm(k), False)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Makes the child field a lookup to the parent field: rel and cycChildForm keep the relation,
    ''' in the same order.
    ''' </summary>
    Public Sub addRelation(ByVal parent As Form, ByVal parentfield As Form.field, ByVal child As Form, ByVal childfield As Form.field)
        ' Using the current Count as the index keeps rel(k) and cycChildForm(k) paired.
        Dim k As Integer = cycChildForm.Count
        rel(k) = New relation
        rel(k).parentform = parent.formname
        rel(k).parentfield = parentfield.fldname
        rel(k).chilform = child.formname
        rel(k).childfield = childfield.fldname
        cycChildForm.Add(child.formname)
        childfield.look = True
        childfield.datatype = "Lookup"
        ' link reads "parentform.parentfield". When a field is the child of several keys, the last
        ' one made wins.
        childfield.link = parent.formname & "." & parentfield.fldname
    End Sub

    ''' <summary>
    ''' Lists the forms, selects the first and enables the upload commands.
    ''' </summary>
    Private Sub showForms()
        Formdg.Rows.Clear()
        For i As Integer = 0 To frmcount - 1
            ' Each row shows the Column8 icon next to the form name.
            Formdg.Rows.Add(Column8.Image, frm(i).formname)
        Next
        ' The upload commands stay disabled when the import produced no forms.
        SaveToolStripMenuItem1.Enabled = frmcount > 0
        ToolStripButton2.Enabled = frmcount > 0
        ToolStripButton3.Enabled = frmcount > 0
        ' Selecting the first table shows its fields (Formdg_CurrentCellChanged).
        If frmcount > 0 Then
            ' Setting CurrentCell raises Formdg_CurrentCellChanged, which fills the field grid.
            Formdg.CurrentCell = Formdg.Rows(0).Cells(Column9.Index)
        End If
    End Sub

    Private Sub Formdg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Formdg.CurrentCellChanged
        showFields()
    End Sub

    ''' <summary>
    ''' Shows the fields of the selected form in field order; newfrmrow is its row.
    ''' </summary>
    Private Sub showFields()
        If Formdg.CurrentRow Is Nothing Then
            Return
        End If
        ' With chk False, hiding the combo or clearing the grid cannot store a data type into the
        ' wrong field.
        chk = False
        datatype.Visible = False
        ' Clearing ends an edit, which is stored in the form shown until now.
        Fielddg.Rows.Clear()
        ' newfrmrow records which form Fielddg lists. currentField and Fielddg_CellEndEdit index
        ' frm with it.
        newfrmrow = Formdg.CurrentRow.Index
        Dim f As Form = frm(newfrmrow)
        For j As Integer = 0 To f.fldcount - 1
            ' The cells are added in column order: display name (Column2), data type (Column3),
            ' then description (Column4).
            Fielddg.Rows.Add(f.flddt(j).disname, f.flddt(j).datatype, f.flddt(j).desc)
        Next
        ' The first row can start editing before its values are set: show them in the editor.
        Fielddg.RefreshEdit()
        showField()
    End Sub

    ''' <summary>
    ''' The field of the current rows of both grids, or Nothing.
    ''' </summary>
    Private Function currentField() As Form.field
        ' Nothing when either grid has no current row. Every property handler checks for this
        ' before writing.
        If Formdg.CurrentRow Is Nothing OrElse Fielddg.CurrentRow Is Nothing Then
            Return Nothing
        End If
        Return frm(newfrmrow).flddt(Fielddg.CurrentRow.Index)
    End Function

    Private Function isChoice(ByVal type As String) As Boolean
        ' The four data types that need a list of choices, edited in the Input window.
        Return type = "Combo box (Dropdown)" Or type = "Radio button" Or type = "Multi Select Checkbox" Or type = "Multi Select List"
    End Function

    ''' <summary>
    ''' Shows the current field in Field Properties.
    ''' </summary>
    Public Sub showField()
        Dim f As Form.field = currentField()
        If f Is Nothing Then
            Return
        End If
        fieldna.Text = f.fldname
        ' Setting SelectedItem raises each control's change handler, which writes the same value
        ' back into this field.
        primary.SelectedItem = If(f.prim, "Yes", "No")
        required.SelectedItem = If(f.req, "Yes", "No")
        isvisible.SelectedItem = If(f.priv, "Yes", "No")
        defa.Text = f.def
        dplace.Text = f.dp.ToString()
        ' Decimal places can only be edited for Decimal, Currency and Percent.
        dplace.Enabled = f.datatype = "Decimal" Or f.datatype = "Currency" Or f.datatype = "Percent"
        Button3.Enabled = isChoice(f.datatype)
        lookuprelation.Enabled = f.datatype = "Lookup"
        ' The lookup link shows only while the field is still a lookup, so a field turned to
        ' another type shows none.
        link1.Text = If(f.look And f.datatype = "Lookup", f.link, "")
    End Sub

    Private Sub Fielddg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fielddg.CurrentCellChanged
        showField()
    End Sub

    ''' <summary>
    ''' The data type combo covers the Data Type cell while it is current, so that datatype_Leave
    ''' saves the choice.
    ''' </summary>
    Private Sub Fielddg_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Fielddg.CellEnter
        chk = False
        If e.ColumnIndex = Column3.Index Then
            ' The cell rectangle is relative to the grid. Adding the grid's Left and Top places
            ' the combo exactly over the cell in the window.
            Dim cell As Rectangle = Fielddg.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
            datatype.SetBounds(Fielddg.Left + cell.Left, Fielddg.Top + cell.Top, cell.Width, cell.Height)
            ' SelectedItem is set while chk is still False, so the change handler does not save
            ' the value just shown.
            datatype.SelectedItem = Fielddg.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            datatype.Visible = True
            datatype.BringToFront()
            datatype.Focus()
            chk = True
        Else
            datatype.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A choice is saved at once; a choice type then asks for its choices.
    ''' </summary>
    Private Sub datatype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles datatype.SelectedIndexChanged
        If chk = True Then
            ' Saves the choice at once instead of waiting for the combo to lose focus.
            datatype_Leave(sender, e)
            ' Refreshes Field Properties, whose enabled controls depend on the new type.
            showField()
            If isChoice(datatype.Text) Then
                Me.Enabled = False
                Input.Show()
            End If
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Moving to the Data Type cell lets Input's Cancel fall back through the combo.
        Fielddg.CurrentCell = Fielddg.CurrentRow.Cells(Column3.Index)
        Me.Enabled = False
        Input.Show()
    End Sub

    Private Sub Fielddg_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Fielddg.CellEndEdit
        Dim f As Form.field = frm(newfrmrow).flddt(e.RowIndex)
        ' An empty cell has Nothing as its value, which If turns into "". The Data Type column is
        ' left out because the combo saves it.
        Dim value As String = If(Fielddg.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "").ToString()
        If e.ColumnIndex = Column2.Index Then
            f.disname = value
        ElseIf e.ColumnIndex = Column4.Index Then
            f.desc = value
        End If
    End Sub

    ' Each control stores only its own property, so that showing a field writes back its own
    ' values and nothing of the field shown before.
    Private Sub primary_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles primary.SelectedIndexChanged
        ' The first = assigns and the second compares, so prim is True exactly when the box reads
        ' "Yes". The two lines below do the same for req and priv.
        If currentField() IsNot Nothing Then currentField().prim = primary.Text = "Yes"
    End Sub

    Private Sub required_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles required.SelectedIndexChanged
        If currentField() IsNot Nothing Then currentField().req = required.Text = "Yes"
    End Sub

    Private Sub isvisible_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles isvisible.SelectedIndexChanged
        ' priv is edited through the isvisible control.
        If currentField() IsNot Nothing Then currentField().priv = isvisible.Text = "Yes"
    End Sub

    Private Sub defa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles defa.TextChanged
        If currentField() IsNot Nothing Then currentField().def = defa.Text
    End Sub

    Private Sub dplace_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dplace.TextChanged
        ' Text that is not numeric is ignored and dp keeps its last value. CInt rounds, so "2.5"
        ' stores 2.
        If currentField() IsNot Nothing And IsNumeric(dplace.Text) Then currentField().dp = CInt(dplace.Text)
    End Sub

    Private Sub RenameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameToolStripMenuItem.Click
        If Formdg.CurrentRow Is Nothing Then
            Return
        End If
        ' The rename box is placed over the selected form's name cell, in the same way as the data
        ' type combo.
        Dim cell As Rectangle = Formdg.GetCellDisplayRectangle(Column9.Index, Formdg.CurrentRow.Index, False)
        rename.SetBounds(Formdg.Left + cell.Left, Formdg.Top + cell.Top, cell.Width, cell.Height)
        rename.Text = frm(Formdg.CurrentRow.Index).formname
        rename.Visible = True
        rename.BringToFront()
        rename.Focus()
    End Sub

    Private Sub rename_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rename.KeyPress
        ' Enter stores the name. Every other key goes through Login.SetCharacter first.
        If e.KeyChar = vbCr Then
            renameForm()
        Else
            Login.SetCharacter(e)
        End If
    End Sub

    Private Sub rename_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles rename.Leave
        renameForm()
    End Sub

    ''' <summary>
    ''' Stores the name in the rename box as the selected form's name, in ds and the relations too.
    ''' Hiding the box first keeps its Leave from storing it twice.
    ''' </summary>
    Private Sub renameForm()
        If Not rename.Visible Then
            Return
        End If
        rename.Visible = False
        Try
            Dim f As Form = frm(Formdg.CurrentRow.Index)
            ' An empty name or an unchanged name leaves everything as it was.
            If rename.Text = "" Or rename.Text = f.formname Then
                Return
            End If
            ' The ds table is renamed first. A name already taken in ds throws here, before rel,
            ' cycChildForm or the form change, and the catch reports it.
            ds.Tables(f.formname).TableName = rename.Text
            For k As Integer = 0 To cycChildForm.Count - 1
                If rel(k).parentform = f.formname Then rel(k).parentform = rename.Text
                If rel(k).chilform = f.formname Then rel(k).chilform = rename.Text
                If cycChildForm(k) = f.formname Then cycChildForm(k) = rename.Text
            Next
            ' formdisp keeps the source name, so only formname changes.
            f.formname = rename.Text
            Formdg.CurrentRow.Cells(Column9.Index).Value = f.formname
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error in renaming", MessageBoxButtons.OK, MessageBoxIcon.Error)
            util.writeToErrorLog("PRILALIO-rename:", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Imports the tables that the FileMaker data source lists in its FileMaker_Tables table.
    ''' </summary>
    Public Sub getDataSourceCon(ByVal dsnstr As String)
        Try
            dsCon = New OdbcConnection(dsnstr)
            dsCon.Open()
            Dim names As New DataTable
            ' FileMaker_Tables lists the tables of the data source, and one query per table then
            ' reads its rows.
            odbcDa = New OdbcDataAdapter("SELECT TableName FROM FileMaker_Tables", dsCon)
            odbcDa.Fill(names)
            Dim tables As New List(Of DataTable)
            For Each row As DataRow In names.Rows
                Dim dt As New DataTable(row("TableName").ToString())
                ' Double quotes delimit the table name as an identifier, so names with spaces can
                ' be read.
                odbcDa = New OdbcDataAdapter("SELECT * FROM """ & dt.TableName & """", dsCon)
                odbcDa.Fill(dt)
                tables.Add(dt)
            Next
            ' FileMaker sources get no primary keys or lookups, since getprimary and getrelations
            ' are not called.
            loadTables(tables, "FileMaker")
            showForms()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Importing", MessageBoxButtons.OK, MessageBoxIcon.Error)
            util.writeToErrorLog(ex.ToString, ex.Message)
        Finally
            ' The tables have already been filled into memory, so the connection is closed whether
            ' or not the import failed.
            If dsCon IsNot Nothing Then dsCon.Close()
        End Try
    End Sub

    Private Sub forexporttocreator()
        ' choice True marks the Creator path, the counterpart of fordb.
        Login.Label3.Text = "Application Name   :"
        Login.Button1.Text = "Upload to Evdeza Creator"
        Login.AcceptButton = Login.Button1
        Login.choice = True
        Login.Visible = True
    End Sub

    ''' <summary>
    ''' The application script for Login.app, one tab-separated line per form and per field, URL
    ''' encoded for the form field pagecontent.
    ''' </summary>
    Public Function loadfile() As StringBuilder
        ' Example of a field line: field, Name, Name, Single Line Text, (description), False,
        ' True, False, (default), 2, (options), then two parent columns, all joined by tabs.
        Dim script As New StringBuilder
        script.Append("application" & vbTab & Login.app & vbLf)
        For i As Integer = 0 To frmcount - 1
            script.Append("form" & vbTab & frm(i).formname & vbTab & frm(i).formdisp & vbLf)
            For j As Integer = 0 To frm(i).fldcount - 1
                With frm(i).flddt(j)
                    ' A lookup names its parent form and field; the last relation made counts.
                    Dim parent As String = vbTab
                    If .datatype = "Lookup" Then
                        For k As Integer = 0 To cycChildForm.Count - 1
                            If rel(k).chilform = frm(i).formname And rel(k).childfield = .fldname Then
                                parent = rel(k).parentform & vbTab & rel(k).parentfield
                            End If
                        Next
                    End If
                    script.Append(String.Join(vbTab, "field", .fldname, .disname, .datatype, .desc, .req, .prim, .priv, .def, .dp, .option1, parent) & vbLf)
                End With
            Next
        Next
        ' URL encoding turns the tabs into %09 and the line ends into %0a.
        Return New StringBuilder(HttpUtility.UrlEncode(script.ToString()))
    End Function

    ''' <summary>
    ''' Sends every form's rows as records of the application that Login created, then reports how
    ''' many were migrated. A form that fails is logged and the others go on.
    ''' </summary>
    Public Sub transferdata()
        ' migrationcount is reset here and raised by sendRecords for each record the service
        ' accepts.
        migrationcount = 0
        Login.LoadingMsg.Visible = True
        Login.LoadingMsg.BringToFront()
        Login.ProgressBar1.Visible = True
        For i As Integer = 0 To frmcount - 1
            Try
                sendRecords(Login.app, frm(i).formname, frm(i), ds.Tables(frm(i).formname))
            Catch ex As Exception
                util.writeToErrorLog("PRILALIO-transferdata:", ex.Message)
            End Try
            ' Integer division: with 3 forms the bar shows 33, 66, then 100. With no forms the
            ' loop never runs, so there is no division by zero.
            Login.ProgressBar1.Value = (i + 1) * 100 \ frmcount
            ' Lets Login repaint its progress between forms.
            Application.DoEvents()
        Next
        Login.LoadingMsg.Visible = False
        Login.ProgressBar1.Value = 0
        Login.ProgressBar1.Visible = False
        Login.Visible = False
        Me.Enabled = True
        MessageBox.Show(migrationcount & " records are migrated to the application " & Login.app & ".", "Successfully migrated", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Adds each row of tbl as a record of the form formLink of the application appLink, owned by
    ''' userLoginName: values by column position, named by the fields of f. Each record added
    ''' counts in migrationcount; a refused record raises an exception with the reply.
    ''' </summary>
    Public Sub sendRecords(ByVal appLink As String, ByVal formLink As String, ByVal f As Form, ByVal tbl As DataTable)
        Dim url As String = creatorUrl & "/api/" & userLoginName & "/xml/" & appLink & "/form/" & formLink & "/record/add/"
        For Each row As DataRow In tbl.Rows
            Dim param As New StringBuilder("authtoken=" & Login.authtoken & "&scope=creatorapi")
            For j As Integer = 0 To f.fldcount - 1
                ' Values are taken by column position. DBNull.ToString() gives "", so an empty
                ' value is sent as an empty parameter.
                param.Append("&" & HttpUtility.UrlEncode(f.flddt(j).fldname) & "=" & HttpUtility.UrlEncode(row(j).ToString()))
            Next
            Dim reply As String = util.getResponseFromUrl(url, param.ToString())
            ' The first reply without a Success status stops this form's remaining rows, and
            ' transferdata logs the reply.
            If Not reply.Contains("<status>Success</status>") Then
                Throw New Exception(reply)
            End If
            migrationcount += 1
        Next
    End Sub

    ''' <summary>
    ''' One form per imported table. formname is the editable name used in ds, rel and the uploads,
    ''' while formdisp keeps the source name that the schema readers match on.
    ''' </summary>
    Public Class Form
        Public formname As String
        Public formdisp As String
        Public fldcount As Integer
        Public flddt(10) As field

        Public Sub New(ByVal str As String, ByVal no As Integer)
            With Me
                ' Trims quotes at both ends and then a trailing $, in that order.
                .formdisp = str.TrimEnd("'"c).TrimStart("'"c).TrimEnd("$"c)
            End With
            fldcount = no
            ' ReDim flddt(no) gives no + 1 slots, and the last one stays Nothing. Loops therefore
            ' run to fldcount - 1.
            ReDim flddt(no)
        End Sub

        ''' <summary>
        ''' Leaves fldcount at 0 and flddt with its 11 empty slots.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' One field of a form. fldname is the name used in uploads and relations, and disname is
        ''' the source column name that getprimary and getrelations match on.
        ''' </summary>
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
            ''' <summary>
            ''' dp starts at 2, which showField shows in the decimal places box.
            ''' </summary>
            Public dp As Integer = 2
        End Class
    End Class

End Class
