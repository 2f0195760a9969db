''' <summary>
''' Test helper: writes real minimal .xlsx workbooks. Text goes in as inline strings, numbers as
''' numbers, Nothing as an empty cell; row 0 of an array is sheet row 1, column 0 column A.
''' </summary>
Friend Module Workbooks

    Friend Sub Make(Path As String, SheetName As String, Cells As Object(,))
        ' Single-sheet form of the overload below.
        Make(Path, {SheetName}, {Cells})
    End Sub

    ''' <summary>
    ''' One sheet per name, with the cells of the array of the same index.
    ''' </summary>
    Friend Sub Make(Path As String, SheetNames As String(), SheetCells As Object()(,))
        Const Main As String = "http://schemas.openxmlformats.org/spreadsheetml/2006/main"
        Const Rels As String = "http://schemas.openxmlformats.org/package/2006/relationships"
        Const Doc As String = "http://schemas.openxmlformats.org/officeDocument/2006/relationships"
        ' These collect one fragment per sheet for the content types, the workbook and its
        ' relationships. They are written as parts once the loop is done.
        Dim Types As String = "", Sheets As String = "", SheetRels As String = ""
        ' File.Create replaces an existing file. Disposing the archive also closes that stream and
        ' finishes the zip.
        Using Zip As New IO.Compression.ZipArchive(IO.File.Create(Path), IO.Compression.ZipArchiveMode.Create)
            Dim Add = Sub(Name As String, Xml As String)
                          Using Writer As New IO.StreamWriter(Zip.CreateEntry(Name).Open())
                              Writer.Write("<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?>" & Xml)
                          End Using
                      End Sub
            For s As Integer = 0 To SheetNames.Length - 1
                ' The 1-based number N ties together the part name, the sheetId and the
                ' relationship ID rId.
                Dim N As String = (s + 1).ToString
                Types &= $"<Override PartName=""/xl/worksheets/sheet{N}.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/>"
                ' Sheet names are escaped so characters like & or < stay valid XML.
                Sheets &= $"<sheet name=""{Security.SecurityElement.Escape(SheetNames(s))}"" sheetId=""{N}"" r:id=""rId{N}""/>"
                SheetRels &= $"<Relationship Id=""rId{N}"" Type=""{Doc}/worksheet"" Target=""worksheets/sheet{N}.xml""/>"
                Dim Rows As New Text.StringBuilder
                For r As Integer = 0 To SheetCells(s).GetUpperBound(0)
                    ' Every array row gets a row element, even when all its cells are Nothing.
                    Rows.Append($"<row r=""{r + 1}"">")
                    For c As Integer = 0 To SheetCells(s).GetUpperBound(1)
                        Dim Value As Object = SheetCells(s)(r, c)
                        ' Turns the 1-based column into letters in bijective base 26. For c = 0
                        ' this gives A and for c = 25 it gives Z. For c = 26, k = 27 first yields
                        ' A, then k = 1 yields A again, giving "AA".
                        Dim Ref As String = "", k As Integer = c + 1
                        Do While k > 0
                            Ref = ChrW(65 + (k - 1) Mod 26) & Ref
                            k = (k - 1) \ 26
                        Loop
                        If TypeOf Value Is String Then
                            ' Text is written as an inline string with xml:space="preserve", so
                            ' leading and trailing spaces such as in " gehalt " survive.
                            Rows.Append($"<c r=""{Ref}{r + 1}"" t=""inlineStr""><is><t xml:space=""preserve"">{Security.SecurityElement.Escape(CStr(Value))}</t></is></c>")
                        ElseIf Value IsNot Nothing Then
                            ' Numbers are written with the invariant culture so the decimal
                            ' separator is always a point. Nothing falls through both branches and
                            ' writes no cell.
                            Rows.Append($"<c r=""{Ref}{r + 1}""><v>{Convert.ToString(Value, Globalization.CultureInfo.InvariantCulture)}</v></c>")
                        End If
                    Next
                    Rows.Append("</row>")
                Next
                Add($"xl/worksheets/sheet{N}.xml", $"<worksheet xmlns=""{Main}""><sheetData>{Rows}</sheetData></worksheet>")
            Next
            ' Default types cover .rels and .xml parts. The workbook and each sheet get an
            ' override with their SpreadsheetML content type.
            Add("[Content_Types].xml", $"<Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/>{Types}</Types>")
            ' The package relationship points the reader to xl/workbook.xml as the main document.
            Add("_rels/.rels", $"<Relationships xmlns=""{Rels}""><Relationship Id=""rId1"" Type=""{Doc}/officeDocument"" Target=""xl/workbook.xml""/></Relationships>")
            Add("xl/workbook.xml", $"<workbook xmlns=""{Main}"" xmlns:r=""{Doc}""><sheets>{Sheets}</sheets></workbook>")
            Add("xl/_rels/workbook.xml.rels", $"<Relationships xmlns=""{Rels}"">{SheetRels}</Relationships>")
        End Using
    End Sub

End Module
