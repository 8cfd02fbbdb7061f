' Declares the main window's controls and the state shared by the rest of this form class, then
' prepares the form when it is constructed. The control fields are WithEvents, so handler methods
' elsewhere in the class can bind to them through Handles clauses. The plain fields hold
' connection objects, a data set, counters, lookup lists and service addresses that other methods
' read and update, and they live as long as the form does. Construction builds the controls, hides
' two in-place editors, and passes each of the three built-in service addresses to setting as its
' second argument, keeping whatever setting returns.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.Data.Odbc

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PRILALIO
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Reassigning any WithEvents field detaches its Handles-bound handlers from the old control
    ''' and attaches them to the new one, so these fields should only be replaced with that effect
    ''' in mind.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportMdbFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutTopicsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutZALVEREXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutContentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Fielddg As System.Windows.Forms.DataGridView
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents FileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportMDBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutTopicsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents datatype As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' ContextMenuStrip1, fieldna, rename and Formdg are Public rather than Friend, so code outside
    ''' this assembly that holds the form can reach them too.
    ''' </summary>
    Public WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RenameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents lookuprelation As System.Windows.Forms.Button
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents defa As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents primary As System.Windows.Forms.ComboBox
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents required As System.Windows.Forms.ComboBox
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents isvisible As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dplace As System.Windows.Forms.TextBox
    Friend WithEvents fnam As System.Windows.Forms.Label
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents link1 As System.Windows.Forms.Label
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Public WithEvents fieldna As System.Windows.Forms.TextBox
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents rename As System.Windows.Forms.TextBox
    Public WithEvents Formdg As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImportXLSDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InANewApplicationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InAnExistingApplicationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportFileMakerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents filemakerhelp As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Field initializers run in declaration order, so service must stay above creatorUrl; if it
    ''' moved below, service would still be Nothing when ToLower runs and construction would throw a
    ''' NullReferenceException.
    ''' </summary>
    Public service As String = "Evdeza"
    ''' <summary>
    ''' Built once at construction from the lowercased service name. Assigning service later does
    ''' not rebuild this address, and the constructor may still replace it with the result of
    ''' setting.
    ''' </summary>
    Public creatorUrl As String = "https://creator." + service.ToLower() + ".eu"
    Public iamUrl As String = "https://accounts.evdeza.eu"
    Public reportsUrl As String = "https://reports.evdeza.com"
    Public zuId As String = ""
    Public spaceId As String = ""
    Public userName As String = ""
    Public emailId As String = ""
    Dim tbl As DataTable
    Public migrationcount As Integer = 0
    Public migrationcount1 As Integer = 0
    Public status As Boolean = False
    ''' <summary>
    ''' con, da, odbcDa and dsCon have no New, so they stay Nothing until some method assigns them.
    ''' By contrast, ds exists from construction.
    ''' </summary>
    Public con As OleDbConnection
    Public ds As New DataSet
    Dim da As OleDbDataAdapter
    Dim odbcDa As OdbcDataAdapter
    Public frmcount As Integer = 0
    ''' <summary>
    ''' fkey, fkey1 and keyWord start as empty lists. tableNameList, cycChildForm, cyc,
    ''' childFieldList and fieldLimit start as Nothing and must be assigned before any member is
    ''' called on them.
    ''' </summary>
    Dim fkey As New ArrayList
    Dim fkey1 As New ArrayList
    ''' <summary>
    ''' The declared upper bound is 50, so the array has 51 slots, indices 0 through 50. Index 51
    ''' throws IndexOutOfRangeException.
    ''' </summary>
    Public frm(50) As Form
    ''' <summary>
    ''' In VB.NET one As clause types every name in the list, so createf and createfrm are both
    ''' String and both start as Nothing.
    ''' </summary>
    Public createf, createfrm As String
    Public sno As Integer = 0
    Dim tempsno As Integer
    ''' <summary>
    ''' Both are Integer and both start at 0.
    ''' </summary>
    Dim newfrmrow, newfldrow As Integer
    Dim chk As Boolean = False
    Dim oldvalue As String
    Dim oldfldvalue As String
    Dim keyWord As New ArrayList
    Public logfile As Boolean = True
    ''' <summary>
    ''' Declared without an As clause, so the field's type is Object holding a boxed False rather
    ''' than Boolean. Comparisons against it go through late binding.
    ''' </summary>
    Public csvFileType = False
    Public toolType As String
    Public applicationname As String
    Public tblname As String
    Public errorMsg As String
    Public fname As String
    Public uploadRec As Boolean
    Public tableNameList As ArrayList
    Public operationType As String = "add"
    Dim util As New Util
    Dim cycChildForm As ArrayList
    Dim cyc As ArrayList
    Dim childFieldList As ArrayList
    Dim selectedformname As String
    Public dsCon As OdbcConnection
    Public fieldLimit As ArrayList
    Public userLoginName As String
    Public reqRecordCnt As Integer = 0
    Public disableAsync As Boolean = False
    ''' <summary>
    ''' rel and temprel use the same upper bound of 50 as frm, giving 51 slots each. What an
    ''' unfilled slot holds depends on whether relation is a structure or a class.
    ''' </summary>
    Public rel(50) As relation
    Public temprel(50) As relation

    Public Sub New()
        InitializeComponent()
        ' The editing boxes show only over the cell that they edit.
        datatype.Visible = False
        rename.Visible = False
        ' By this point the field initializers have already run, so each call receives the
        ' built-in address, including the creatorUrl derived from service, as the value to pass
        ' along.
        iamUrl = setting("iamUrl", iamUrl)
        creatorUrl = setting("creatorUrl", creatorUrl)
        reportsUrl = setting("reportsUrl", reportsUrl)
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is checked because it can be Nothing. Calling Dispose on it without the check
        ' would throw, and disposing is False when the call comes from finalization rather than
        ' from explicit disposal.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not disposing is True, so the form's own handle and
        ' controls are always released through the base class.
        MyBase.Dispose(disposing)
    End Sub
End Class
