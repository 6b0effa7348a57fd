Imports System.IO.Compression
Imports System.Security

''' <summary>Writes a small .xlsx with one sheet, as a user's spreadsheet for the Excel jobs.</summary>
Public Module Planilha
    Private Const Ns As String = "http://schemas.openxmlformats.org/"

    Public Sub Criar(ByVal arquivo As String, ByVal folha As String, ByVal linhas As Object()())
        ' ZipFile.Open in Create mode refuses an existing file, so any earlier copy is removed
        ' first. File.Delete does nothing when the file is absent.
        File.Delete(arquivo)
        Dim celulas As New Text.StringBuilder
        For r = 0 To linhas.Length - 1
            celulas.AppendFormat("<row r=""{0}"">", r + 1)
            For c = 0 To linhas(r).Length - 1
                ' The cell reference is one letter taken from the cell index, plus the 1-based row
                ' number. For example, row index 1 and cell index 2 give C2, so a row is expected
                ' to hold at most 26 cells.
                Dim ref = ChrW(AscW("A"c) + c) & (r + 1)
                Dim v = linhas(r)(c)
                If TypeOf v Is String Then
                    ' Strings are written inline (inlineStr) with XML special characters escaped,
                    ' so the package needs no shared-strings part.
                    celulas.AppendFormat("<c r=""{0}"" t=""inlineStr""><is><t>{1}</t></is></c>", ref, SecurityElement.Escape(CStr(v)))
                ElseIf v IsNot Nothing Then
                    ' Other values use the invariant culture, so 350.5 keeps its dot on any
                    ' machine. A Nothing value writes no cell at all, which leaves that column
                    ' empty in the row.
                    celulas.AppendFormat("<c r=""{0}""><v>{1}</v></c>", ref, Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
                End If
            Next
            celulas.Append("</row>")
        Next
        Using zip = ZipFile.Open(arquivo, ZipArchiveMode.Create)
            Dim parte = Sub(nome As String, xml As String)
                            ' Disposing the writer closes the entry, and it must be closed before
                            ' the next CreateEntry, because a zip being created allows only one
                            ' open entry at a time.
                            Using w As New StreamWriter(zip.CreateEntry(nome).Open())
                                w.Write("<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?>" & xml)
                            End Using
                        End Sub
            ' The content types declare the workbook part and the one worksheet part by their
            ' paths. The defaults cover every .rels and other .xml entry.
            parte("[Content_Types].xml", "<Types xmlns=""" & Ns & "package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>")
            parte("_rels/.rels", "<Relationships xmlns=""" & Ns & "package/2006/relationships""><Relationship Id=""rId1"" Type=""" & Ns & "officeDocument/2006/relationships/officeDocument"" Target=""xl/workbook.xml""/></Relationships>")
            ' The sheet's r:id rId1 is resolved through xl/_rels/workbook.xml.rels below, which
            ' points it at worksheets/sheet1.xml.
            parte("xl/workbook.xml", "<workbook xmlns=""" & Ns & "spreadsheetml/2006/main"" xmlns:r=""" & Ns & "officeDocument/2006/relationships""><sheets><sheet name=""" & folha & """ sheetId=""1"" r:id=""rId1""/></sheets></workbook>")
            parte("xl/_rels/workbook.xml.rels", "<Relationships xmlns=""" & Ns & "package/2006/relationships""><Relationship Id=""rId1"" Type=""" & Ns & "officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>")
            parte("xl/worksheets/sheet1.xml", "<worksheet xmlns=""" & Ns & "spreadsheetml/2006/main""><sheetData>" & celulas.ToString() & "</sheetData></worksheet>")
        End Using
    End Sub
End Module
