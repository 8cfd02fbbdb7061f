''' <summary>
''' Checks the main import command on a workbook and on CSV files. Each sheet or file becomes a
''' table in both frm and ds. Headers become field names with underscores and display names with
''' spaces. A failed or cancelled import leaves the earlier one in place. FileToOpen is set before
''' each click so that UiTest's timer answers the open dialog with that path.
''' </summary>
Public Class ImportTests
    Inherits UiTest

    <Fact>
    Public Sub WorkbookBecomesFormsFieldsAndRows()
        Main.Show()
        FileToOpen = Workbook()
        Main.ImportXLSDatabaseToolStripMenuItem.PerformClick()
        Assert.Empty(Messages)
        Assert.Equal(2, Main.frmcount)
        Dim staff = Main.frm(0)
        ' The sheet name "Staff List" becomes Staff_List.
        Assert.Equal("Staff_List", staff.formname)
        Assert.Equal({"Full_Name", "Salary"}, staff.flddt.Take(staff.fldcount).Select(Function(f) f.fldname))
        Assert.Equal({"Full Name", "Salary"}, staff.flddt.Take(staff.fldcount).Select(Function(f) f.disname))
        ' Salary holds only numbers, 1200.5 and 900, and is typed Decimal; the text column becomes
        ' Single Line Text.
        Assert.Equal({"Single Line Text", "Decimal"}, staff.flddt.Take(staff.fldcount).Select(Function(f) f.datatype))
        ' The header row is not a data row, so Rows(1) is the second person, and the salary
        ' arrives as the Double 900.0.
        Assert.Equal("Bob", Main.ds.Tables("Staff_List").Rows(1)(0))
        Assert.Equal(900.0, Main.ds.Tables("Staff_List").Rows(1)(1))
        ' The Rooms sheet has the header Room over one value, so it yields one row.
        Assert.Equal(1, Main.ds.Tables("Rooms").Rows.Count)
        Assert.Equal(2, Main.Formdg.Rows.Count)
        Assert.Equal("Full Name", Main.Fielddg.Rows(0).Cells(Main.Column2.Index).Value)
        Assert.True(Main.SaveToolStripMenuItem1.Enabled)
        Assert.True(Main.ToolStripButton2.Enabled)
        Assert.Equal("Excel", Main.toolType)
        ' Selecting the other table shows its fields.
        Main.Formdg.CurrentCell = Main.Formdg.Rows(1).Cells(Main.Column9.Index)
        Assert.Equal("Room", Main.Fielddg.Rows(0).Cells(Main.Column2.Index).Value)
    End Sub

    <Fact>
    Public Sub CsvKeepsQuotedCommasAndNamesWithSpaces()
        Main.Show()
        FileToOpen = TempFile("order list.csv", "Order No,Customer Name" & vbLf & "1,""Smith, Ann""" & vbLf & "2,Bob" & vbLf)
        Main.ImportXLSDatabaseToolStripMenuItem.PerformClick()
        Assert.Equal(1, Main.frmcount)
        ' The table takes the file name without folder or extension, with the space turned into an
        ' underscore: "order list.csv" becomes order_list.
        Assert.Equal("order_list", Main.frm(0).formname)
        Assert.Equal("Customer_Name", Main.frm(0).flddt(1).fldname)
        Assert.Equal("Customer Name", Main.frm(0).flddt(1).disname)
        Assert.Equal("Smith, Ann", Main.ds.Tables("order_list").Rows(0)(1))
        Assert.Equal(2, Main.ds.Tables("order_list").Rows.Count)
    End Sub

    <Fact>
    Public Sub EmptyCsvOrCancelKeepsTheEarlierImport()
        Main.Show()
        FileToOpen = TempFile("first.csv", "A" & vbLf & "1" & vbLf)
        Main.ImportXLSDatabaseToolStripMenuItem.PerformClick()
        ' The empty file gives exactly one error message, and it must not clear the table imported
        ' first.
        FileToOpen = TempFile("empty.csv", "")
        Main.ImportXLSDatabaseToolStripMenuItem.PerformClick()
        Assert.Single(Messages)
        Assert.StartsWith("Error Importing", Messages(0))
        ' With FileToOpen set to Nothing, the timer presses Cancel, and the earlier table is still
        ' the only one afterwards.
        FileToOpen = Nothing
        Main.ImportXLSDatabaseToolStripMenuItem.PerformClick()
        Assert.Equal(1, Main.frmcount)
        Assert.Equal("first", Main.frm(0).formname)
        Assert.Equal(1, Main.Formdg.Rows.Count)
    End Sub
End Class
