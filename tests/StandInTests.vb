Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports W = DocumentFormat.OpenXml.Wordprocessing
Imports S = DocumentFormat.OpenXml.Spreadsheet

''' <summary>
''' The local-database stand-in, and the Word, Excel and VBA grading and the helpers that no screen
''' calls, through the Spire.Doc and Excel stand-ins on files made here.
''' </summary>
Public Class StandInTests

    <Fact>
    Public Sub LocalDatabase_MissingFile_IsReportedByTheLogin()
        ' The login reads this local database file; the shared connection is closed first so the
        ' file can be renamed aside and the next open fails.
        Dim file As String = IO.Path.Combine(Application.StartupPath, "examc.dat")
        实验作业提交Client.M1.CnDb.Close()
        IO.File.Move(file, file & ".bak")
        Try
            Forms.Frm登录.Show()
            Pump()
            Equal("本地文件缺失或被占用！", LastMessage())
        Finally
            ' The Finally restores the file, closes the connection again and reopens the login
            ' window, so later tests find the database in place.
            IO.File.Move(file & ".bak", file)
            Reset()
            实验作业提交Client.M1.CnDb.Close()
            Forms.Frm登录.Show()
            Pump()
        End Try
    End Sub

    ''' <summary>
    ''' Reads a private Single field of the form by reflection, where the graders keep their section
    ''' totals.
    ''' </summary>
    Private Shared Function Score(f As FrmSubmitComputer, name As String) As Single
        Return CSng(GetType(FrmSubmitComputer).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
    End Function

    ''' <summary>A form that is not shown, its countdown stopped, as a caller of the public functions.</summary>
    Private Shared Function Grader() As FrmSubmitComputer
        ' The form is never shown, and its timer is turned off so the countdown cannot run during
        ' the test.
        Dim f As New FrmSubmitComputer
        f.Timer1.Enabled = False
        Return f
    End Function

    <Fact>
    Public Sub SubmitWord_ScoresTheRightRows_AndNamesTheWrongOnes()
        Login("2021001")
        Try
            ' Both Word tables are emptied so that only question 7 and its fourteen checks count.
            Local("delete from word")
            Local("delete from word1")
            Local("insert into word(testid,score,filename) values(7,10,'7.docx')")
            ' Each row is address|ident|expected value. The values follow from MakeDocx: size 16
            ' is 32 half-points, indent 21 is 420 twips divided by 20, spacing before 12 is
            ' 240/20, line spacing 18 is 360/20, left margin 90 is 1800/20, colour 255 is red as
            ' an OLE colour, alignment 1 is centre.
            Dim rows As String() = {"1|字体|黑体", "1|字号|16", "1|文字颜色|255", "1|字型加粗|True", "1|字型倾斜|True",
                                    "1|对齐方式|1", "1|左缩进|21", "1|段前间距|12", "1|行间距|18", "0|左边距|90", "0|纸张大小|640",
                                    "0|页眉内容|页眉文字", "0|页脚内容|页脚", "2|段落样式|标题1"}
            For Each row As String In rows
                Dim p As String() = row.Split("|"c)
                Local("insert into word1(testid,address,ident,cvalue,rate) values(7,'" & p(0) & "','" & p(1) & "','" & p(2) & "',1)")
            Next
            MakeDocx("c:\2021001\7.docx")
            Dim f As FrmSubmitComputer = Grader()
            Dim display As String = f.SubmitWord()
            ' The document has no italic and no footer, so exactly those two rows fail, each
            ' costing the question's 10 points.
            Equal("【字型倾斜：True做错了，扣10分；】【页脚内容：页脚做错了，扣10分；】", display)
            ' Twelve passing rows at 10 each give 120.
            Equal(120, Score(f, "sigWordScore"), "twelve right rows of 10")
        Finally
            Local("delete from systeminfo")
        End Try
    End Sub

    <Fact>
    Public Sub SubmitExcel_ScoresATextValue_RightAndWrong()
        Login("2021001")
        Try
            Local("delete from excel")
            Local("delete from excel1")
            ' Two workbooks worth 10 each: book 7 has two checks at rate 0.5 and book 8 one check
            ' at rate 1.
            Local("insert into excel(testid,score,filename) values(7,10,'7.xlsx'),(8,10,'8.xlsx')")
            Local("insert into excel1(testid,address,ident,cvalue,rate) values(7,'A1','文本型值','成绩表',0.5),(7,'B2','文本型值','合计',0.5),(8,'A1','文本型值','成绩表',1)")
            MakeXlsx("c:\2021001\7.xlsx")
            MakeXlsx("c:\2021001\8.xlsx")
            Dim f As FrmSubmitComputer = Grader()
            ' B2 is absent from the made workbook, so only book 7's second check fails, costing
            ' 0.5 × 10 = 5.
            Equal("【文本型值：合计做错了，扣5分；】", f.SubmitExcel(), "each workbook by its own rows")
            ' A1 passes in both: 0.5 × 10 + 1 × 10 = 15.
            Equal(15, Score(f, "sigExcelScore"), "A1 right in both")
        Finally
            Local("delete from systeminfo")
        End Try
    End Sub

    <Fact>
    Public Sub SubmitVba_EndsInItsOwnMessageAboutExcel()
        Login("2021001")
        ' With the workbook deleted, grading skips it and reports no error without any message
        ' box.
        IO.File.Delete("c:\2021001\1.xlsm")
        Equal("无错误", Grader().SubmitVBA(), "a missing workbook is skipped")
        Equal(0, Messages.Count, "no message")
        ' A plain xlsx package saved as .xlsm makes grading return the question's display text
        ' from the server and show a message about the Excel version.
        MakeXlsx("c:\2021001\1.xlsm")
        Dim f As FrmSubmitComputer = Grader()
        Equal(Scalar("select display from t_vba where testid=1"), f.SubmitVBA())
        Contains("可能Excel版本不对，则不能判VBA题", LastMessage())
    End Sub

    <Fact>
    Public Sub Helpers_ReadAndSetIni_SizeAFolder_AndListProjects()
        ' The key sits on the last line with no line break after it.
        Equal("v", M1.GetIni("[A]" & vbNewLine & "k=v", "A", "k"), "a key on the last line")
        Dim ini As String = "[A]" & vbNewLine & "k=v"
        ' SetIni changes the string passed ByRef and reports success when the section is on the
        ' first line.
        Check(M1.SetIni(ini, "A", "k", "w"), "a section on the first line")
        Equal("[A]" & vbNewLine & "k=w", ini)
        Dim folder As String = IO.Path.GetFullPath("sizes")
        IO.Directory.CreateDirectory(folder & "/sub")
        ' Two files of 1048576 bytes each, one in a subfolder, make 2 megabytes.
        IO.File.WriteAllBytes(folder & "/top.bin", New Byte(1048575) {})
        IO.File.WriteAllBytes(folder & "/sub/inner.bin", New Byte(1048575) {})
        Equal(2, M2.GetDirectorSzie(folder), "megabytes, the subfolder's included")
        Login("2021001")
        Sql("insert into t_syxm(xmbh,xmname,kmdm) values('S1','实验一','001')")
        Try
            ' GetSy loads the server's projects into strSy, with the code in row 1 and the name in
            ' row 2 of column 1.
            M2.GetSy()
            Equal("S1|实验一", M2.strSy(1, 1) & "|" & M2.strSy(2, 1), "the projects are kept")
        Finally
            ' The Finally empties t_syxm on the server so later tests see no projects.
            Sql("delete from t_syxm")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a document whose first paragraph carries every property checked at address 1, a
    ''' Heading1 paragraph with outline level 0, and a section with a header but no footer.
    ''' </summary>
    Private Shared Sub MakeDocx(path As String)
        Using doc As WordprocessingDocument = WordprocessingDocument.Create(path, WordprocessingDocumentType.Document)
            Dim main As MainDocumentPart = doc.AddMainDocumentPart()
            Dim header As HeaderPart = main.AddNewPart(Of HeaderPart)()
            header.Header = New W.Header(New W.Paragraph(New W.Run(New W.Text("页眉文字"))))
            Dim styles As StyleDefinitionsPart = main.AddNewPart(Of StyleDefinitionsPart)()
            styles.Styles = New W.Styles(New W.Style(New W.StyleParagraphProperties(New W.OutlineLevel() With {.Val = 0})) With {.StyleId = "Heading1", .Type = W.StyleValues.Paragraph})
            main.Document = New W.Document(New W.Body(
                New W.Paragraph(
                    New W.ParagraphProperties(
                        New W.SpacingBetweenLines() With {.Before = "240", .Line = "360"},
                        New W.Indentation() With {.Left = "420"},
                        New W.Justification() With {.Val = W.JustificationValues.Center}),
                    New W.Run(
                        New W.RunProperties(New W.RunFonts() With {.Ascii = "黑体", .EastAsia = "黑体"}, New W.Bold(),
                                            New W.Color() With {.Val = "FF0000"}, New W.FontSize() With {.Val = "32"}),
                        New W.Text("标题"))),
                New W.Paragraph(New W.ParagraphProperties(New W.ParagraphStyleId() With {.Val = "Heading1"}), New W.Run(New W.Text("第一章"))),
                New W.SectionProperties(
                    New W.HeaderReference() With {.Type = W.HeaderFooterValues.Default, .Id = main.GetIdOfPart(header)},
                    New W.PageSize() With {.Width = 11906UI, .Height = 16838UI},
                    New W.PageMargin() With {.Left = 1800UI, .Right = 1800UI, .Top = 1440, .Bottom = 1440})))
        End Using
    End Sub

    ''' <summary>
    ''' One sheet with text "成绩表" in A1 and the number 5 in B1; B2 is deliberately left empty for
    ''' the failing check.
    ''' </summary>
    Private Shared Sub MakeXlsx(path As String)
        Using doc As SpreadsheetDocument = SpreadsheetDocument.Create(path, SpreadsheetDocumentType.Workbook)
            Dim book As WorkbookPart = doc.AddWorkbookPart()
            book.Workbook = New S.Workbook()
            Dim sheetPart As WorksheetPart = book.AddNewPart(Of WorksheetPart)()
            sheetPart.Worksheet = New S.Worksheet(New S.SheetData(New S.Row(
                New S.Cell(New S.InlineString(New S.Text("成绩表"))) With {.CellReference = "A1", .DataType = S.CellValues.InlineString},
                New S.Cell(New S.CellValue("5")) With {.CellReference = "B1"}) With {.RowIndex = 1UI}))
            book.Workbook.AppendChild(New S.Sheets(New S.Sheet() With {.Id = book.GetIdOfPart(sheetPart), .SheetId = 1UI, .Name = "Sheet1"}))
        End Using
    End Sub
End Class
