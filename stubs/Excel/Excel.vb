' Stand-in for Microsoft Excel, a host program that can't be had here. It is not Excel: it carries
' the ProgId "Excel.Application" so that CreateObject finds it beside ZALVEREX.exe, and has only the
' members that ZALVEREX's import calls. It reads .xlsx workbooks (a zip of XML parts); formatting,
' formulas and dates as such are not read.

<ProgId("Excel.Application")>
Public Class Application
    Public ReadOnly Property Workbooks As New Workbooks

    Public Sub Quit()
    End Sub
End Class

Public Class Workbooks
    Public Function Open(ByVal path As String) As Workbook
        Return New Workbook(path)
    End Function
End Class

Public Class Workbook
    Public ReadOnly Property Worksheets As New List(Of Worksheet)

    Private Shared ReadOnly main As XNamespace = "http://schemas.openxmlformats.org/spreadsheetml/2006/main"
    Private Shared ReadOnly rel As XNamespace = "http://schemas.openxmlformats.org/officeDocument/2006/relationships"

    Public Sub New(ByVal path As String)
        Using zip As ZipArchive = ZipFile.OpenRead(path)
            Dim strings As New List(Of String)
            If zip.GetEntry("xl/sharedStrings.xml") IsNot Nothing Then
                For Each si In part(zip, "xl/sharedStrings.xml").Root.Elements(main + "si")
                    strings.Add(String.Concat(si.Descendants(main + "t").Select(Function(t) t.Value)))
                Next
            End If
            Dim targets = part(zip, "xl/_rels/workbook.xml.rels").Root.Elements().ToDictionary(Function(r) r.Attribute("Id").Value, Function(r) r.Attribute("Target").Value)
            For Each sheet In part(zip, "xl/workbook.xml").Root.Element(main + "sheets").Elements(main + "sheet")
                Dim target As String = targets(sheet.Attribute(rel + "id").Value)
                target = If(target.StartsWith("/"), target.Substring(1), "xl/" & target)
                Worksheets.Add(New Worksheet With {.Name = sheet.Attribute("name").Value, .UsedRange = New Range(part(zip, target), strings)})
            Next
        End Using
    End Sub

    Private Shared Function part(ByVal zip As ZipArchive, ByVal name As String) As XDocument
        Using stream = zip.GetEntry(name).Open()
            Return XDocument.Load(stream)
        End Using
    End Function

    Public Sub Close(Optional ByVal saveChanges As Object = Nothing)
    End Sub
End Class

Public Class Worksheet
    Public Property Name As String
    Public Property UsedRange As Range
End Class

''' <summary>
''' The used range of a sheet. As in Excel, Value is Nothing for an empty sheet, the value itself
''' for a single cell, and otherwise an array indexed from 1 by row and column.
''' </summary>
Public Class Range
    Public ReadOnly Property Value As Object

    Private Shared ReadOnly main As XNamespace = "http://schemas.openxmlformats.org/spreadsheetml/2006/main"

    Public Sub New(ByVal sheet As XDocument, ByVal strings As List(Of String))
        Dim cells As New Dictionary(Of Point, Object)
        For Each c In sheet.Descendants(main + "c")
            Dim v As String = If(c.Element(main + "v")?.Value, "")
            Dim value As Object
            Select Case If(c.Attribute("t")?.Value, "n")
                Case "s"
                    value = strings(CInt(v))
                Case "inlineStr"
                    value = String.Concat(c.Descendants(main + "t").Select(Function(t) t.Value))
                Case "b"
                    value = v = "1"
                Case "n"
                    value = If(v = "", Nothing, CObj(Double.Parse(v, Globalization.CultureInfo.InvariantCulture)))
                Case Else
                    value = v
            End Select
            If value IsNot Nothing Then cells(cellPoint(c.Attribute("r").Value)) = value
        Next
        If cells.Count = 0 Then
            Return
        End If
        Dim top As Integer = cells.Keys.Min(Function(p) p.Row), left As Integer = cells.Keys.Min(Function(p) p.Column)
        Dim rows As Integer = cells.Keys.Max(Function(p) p.Row) - top + 1, columns As Integer = cells.Keys.Max(Function(p) p.Column) - left + 1
        If rows = 1 And columns = 1 Then
            Value = cells.Values.First()
            Return
        End If
        Dim values As Array = Array.CreateInstance(GetType(Object), {rows, columns}, {1, 1})
        For Each cell In cells
            values.SetValue(cell.Value, cell.Key.Row - top + 1, cell.Key.Column - left + 1)
        Next
        Value = values
    End Sub

    Private Structure Point
        Public Row As Integer
        Public Column As Integer
    End Structure

    ''' <summary>
    ''' "B3" is row 3, column 2.
    ''' </summary>
    Private Shared Function cellPoint(ByVal reference As String) As Point
        Dim p As New Point
        For Each ch As Char In reference.ToUpperInvariant()
            If Char.IsLetter(ch) Then
                p.Column = p.Column * 26 + (AscW(ch) - AscW("A"c) + 1)
            Else
                p.Row = p.Row * 10 + (AscW(ch) - AscW("0"c))
            End If
        Next
        Return p
    End Function
End Class
