''' <summary>
''' Imports tables through the ODBC data-source dialog opened from the main window's menu.
''' OpenDialog shows the main window and returns the DataSource dialog. Each test then fills in the
''' data source name and user ID and presses OK, or presses the create button. The FileMakerSample
''' data source and its tables must be registered on the machine before the tests run.
''' </summary>
Public Class FileMakerTests
    Inherits UiTest

    ''' <summary>
    ''' Opens File > Import FileMaker DataSource (the stand-in's DSN is set up by tests/run.sh).
    ''' </summary>
    Private Function OpenDialog() As ZALVEREX.DataSource
        Main.Show()
        Main.ImportFileMakerToolStripMenuItem.PerformClick()
        Dim dialog = ZALVEREX.My.MyProject.Forms.DataSource
        Assert.True(dialog.Visible)
        Return dialog
    End Function

    <Fact>
    Public Sub OkImportsTheDataSourcesTables()
        Dim dialog = OpenDialog()
        Assert.Contains("FileMakerSample", dialog.dsName.Items.Cast(Of String))
        dialog.dsName.Text = "FileMakerSample"
        dialog.userID.Text = "admin"
        dialog.OK_Button.PerformClick()
        Assert.Empty(Messages)
        ' frm has more slots than are in use, and only the first frmcount are filled, so Take
        ' keeps the comparison to real tables; fldcount does the same for flddt.
        Assert.Equal({"Customers", "Orders"}, Main.frm.Take(Main.frmcount).Select(Function(f) f.formname))
        Dim orders = Main.frm(1)
        Assert.Equal({"OrderID", "CustomerID", "Product", "Amount"}, orders.flddt.Take(orders.fldcount).Select(Function(f) f.fldname))
        Assert.Equal({"Number", "Number", "Single Line Text", "Decimal"}, orders.flddt.Take(orders.fldcount).Select(Function(f) f.datatype))
        Assert.Equal(3, Main.ds.Tables("Customers").Rows.Count)
        ' Rows(3) is the fourth row, so the Orders table must hold at least four.
        Assert.Equal("Desk", Main.ds.Tables("Orders").Rows(3)("Product"))
        Assert.Equal("FileMaker", Main.toolType)
        Assert.Equal("FileMakerSample", Main.applicationname)
        Assert.True(Main.SaveToolStripMenuItem1.Enabled)
        Assert.Equal(2, Main.Formdg.Rows.Count)
    End Sub

    <Fact>
    Public Sub OkWithoutDataSourceOrUserIdImportsNothing()
        Dim dialog = OpenDialog()
        dialog.userID.Text = "admin"
        dialog.OK_Button.PerformClick()
        dialog.dsName.Text = "FileMakerSample"
        dialog.userID.Text = ""
        dialog.OK_Button.PerformClick()
        dialog.dsName.Text = "NoSuchDsn"
        dialog.userID.Text = "admin"
        dialog.OK_Button.PerformClick()
        ' The empty name is reported before the user ID is checked. A name that is not registered
        ' passes that check and fails only when connecting, with a message beginning "Error
        ' Importing: ".
        Assert.Equal({"Invalid Field value: Specify a valid datasource name", "Invalid Field value: User ID must be specified"}, Messages.Take(2))
        Assert.StartsWith("Error Importing: ", Messages(2))
        Assert.Equal(0, Main.frmcount)
        Assert.Null(Main.applicationname)
        ' None of the three attempts closes the dialog, so its DialogResult stays None.
        Assert.Equal(DialogResult.None, dialog.DialogResult)
    End Sub

    <Fact>
    Public Sub CreateAddsDsnName()
        ' DeleteValue with False does not throw when the value is absent, so every run starts with
        ' DSN_NAME unregistered in the user's ODBC data source list.
        Using key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\ODBC\ODBC.INI\ODBC Data Sources", True)
            key.DeleteValue("DSN_NAME", False)
        End Using
        Dim dialog = OpenDialog()
        Assert.DoesNotContain("DSN_NAME", dialog.dsName.Items.Cast(Of String))
        dialog.createDSNButton.PerformClick()
        Assert.Empty(Messages)
        ' The create button registers DSN_NAME and refills the list without showing a message.
        Assert.Contains("DSN_NAME", dialog.dsName.Items.Cast(Of String))
    End Sub
End Class
