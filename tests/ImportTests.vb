Imports System.IO.Compression

Public Class ImportTests
    Inherits UiTest

    ''' <summary>
    ''' A workbook of two sheets, written as Excel writes it: shared strings and numbers.
    ''' </summary>
    Private Function Workbook() As String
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

    <Fact>
    Public Sub WorkbookBecomesFormsFieldsAndRows()
        Main.Show()
        FileToOpen = Workbook()
        Main.ImportXLSDatabaseToolStripMenuItem.PerformClick()
        Assert.Empty(Messages)
        Assert.Equal(2, Main.frmcount)
        Dim staff = Main.frm(0)
        Assert.Equal("Staff_List", staff.formname)
        Assert.Equal({"Full_Name", "Salary"}, staff.flddt.Take(staff.fldcount).Select(Function(f) f.fldname))
        Assert.Equal({"Full Name", "Salary"}, staff.flddt.Take(staff.fldcount).Select(Function(f) f.disname))
        Assert.Equal({"Single Line Text", "Decimal"}, staff.flddt.Take(staff.fldcount).Select(Function(f) f.datatype))
        Assert.Equal("Bob", Main.ds.Tables("Staff_List").Rows(1)(0))
        Assert.Equal(900.0, Main.ds.Tables("Staff_List").Rows(1)(1))
        Assert.Equal(1, Main.ds.Tables("Rooms").Rows.Count)
        Assert.Equal(2, Main.Formdg.Rows.Count)
        Assert.Equal("Full Name", Main.Fielddg.Rows(0).Cells(0).Value)
        Assert.True(Main.SaveToolStripMenuItem1.Enabled)
        Assert.True(Main.ToolStripButton2.Enabled)
        Assert.Equal("Excel", Main.toolType)
        ' Selecting the other table shows its fields.
        Main.Formdg.CurrentCell = Main.Formdg.Rows(1).Cells(1)
        Assert.Equal("Room", Main.Fielddg.Rows(0).Cells(0).Value)
    End Sub

    <Fact>
    Public Sub CsvKeepsQuotedCommasAndNamesWithSpaces()
        Main.Show()
        FileToOpen = TempFile("order list.csv", "Order No,Customer Name" & vbLf & "1,""Smith, Ann""" & vbLf & "2,Bob" & vbLf)
        Main.ImportXLSDatabaseToolStripMenuItem.PerformClick()
        Assert.Equal(1, Main.frmcount)
        Assert.Equal("order_list", Main.frm(0).formname)
        Assert.Equal("Customer_Name", Main.frm(0).flddt(1).fldname)
        Assert.Equal("Customer Name", Main.frm(0).flddt(1).disname)
        Assert.Equal("Smith, Ann", Main.ds.Tables("order_list").Rows(0)(1))
        Assert.Equal(2, Main.ds.Tables("order_list").Rows.Count)
        Assert.True(Main.csvFileType)
    End Sub

    <Fact>
    Public Sub EmptyCsvOrCancelKeepsTheEarlierImport()
        Main.Show()
        FileToOpen = TempFile("first.csv", "A" & vbLf & "1" & vbLf)
        Main.ImportXLSDatabaseToolStripMenuItem.PerformClick()
        FileToOpen = TempFile("empty.csv", "")
        Main.ImportXLSDatabaseToolStripMenuItem.PerformClick()
        Assert.Single(Messages)
        Assert.StartsWith("Error Importing", Messages(0))
        FileToOpen = Nothing
        Main.ImportXLSDatabaseToolStripMenuItem.PerformClick()
        Assert.Equal(1, Main.frmcount)
        Assert.Equal("first", Main.frm(0).formname)
        Assert.Equal(1, Main.Formdg.Rows.Count)
    End Sub
End Class
