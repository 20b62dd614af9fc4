' Grades a finished computer-basics exam. After a three-tick countdown it scores choice, fill-in,
' typing and Windows file-operation answers, using an OleDb database and the candidate's working
' directory, and shows each section's total with hint text. The shared Cmd, DA and DT run each
' section's query in turn, and because DataAdapter.Fill appends rows, each section must leave DT
' empty for the next one. Scores collect in form-level Single fields that the shown code only adds
' to. Word, Excel and VBA graders follow the same pattern with their own adapters, opening the
' candidate's file by test id through Spire.Doc or Excel interop. Option Compare Text makes string
' =, <, >, Select Case and InStr in this file ignore case.
Option Compare Text
Imports System.IO
Imports Microsoft.Office.Interop
Imports Spire.Doc
Imports Spire.Doc.Collections
Imports Spire.Doc.Documents
Imports System.IO.Ports
Imports System.Drawing.Color

Public Class FrmSubmitComputer
    ''' <summary>
    ''' One command, adapter and table are shared by the choice, fill, typing and Windows steps.
    ''' DA.SelectCommand is Cmd, so setting Cmd.CommandText decides what the next DA.Fill(DT) loads,
    ''' and rows stay in DT until a step clears them.
    ''' </summary>
    Dim DA As New OleDb.OleDbDataAdapter
    Dim Cmd As New OleDb.OleDbCommand
    Dim DT As New DataTable
    ''' <summary>
    ''' Running totals, one per section. The shown code only adds to them, so they start from zero
    ''' just once per form instance, and Submit reads them after each grader has finished.
    ''' </summary>
    Dim sigChoiceScore As Single = 0
    Dim sigFillScore As Single = 0
    Dim sigFingerScore As Single = 0
    Dim sigWindowsScore As Single = 0
    Dim sigWordScore As Single = 0
    Dim sigExcelScore As Single = 0
    Dim sigVBAScore As Single = 0
    ''' <summary>
    ''' Tick counter for the countdown in Timer1_Tick; grading starts when it reaches 3.
    ''' </summary>
    Dim intSecond As Integer = 0
    ''' <summary>
    ''' Character pool for the order-free typing check. SubmitFinger refills it for each row and
    ''' removes each character once it has been matched.
    ''' </summary>
    Dim ArrListDa As New ArrayList

    Private Sub FrmSubmitComputer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MLog.strContent = "计算机基础考试系统-交卷"
        MLog.WriteLog()
        ' GB1 on the main form stays hidden while this form lives; the Disposed handler shows it
        ' again.
        Me.MdiParent = FrmMain
        FrmMain.GB1.Visible = False
        ' The shared command must be bound to the database connection before any Submit step runs,
        ' because DA.Fill reaches it through the SelectCommand set on the next line.
        Cmd.Connection = M1.CnDbAccess
        DA.SelectCommand = Cmd
        ' Under Option Compare Text this is a string range test, not a numeric one. "S3000" falls
        ' inside, and so does "S21" because it sorts after "S2001". "S50" sorts after "S4080" and
        ' stays outside. Inside the range the detail button is disabled, so only the totals can be
        ' seen.
        If My.Computer.Name >= "S2001" And My.Computer.Name <= "S4080" Then
            ButLook.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Undoes the hiding done in Load, whichever way the form was closed.
    ''' </summary>
    Private Sub FrmSubmitComputer_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        FrmMain.GB1.Visible = True
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The label shows 3, 2 and 1 on the first three ticks, because the text is built before
        ' intSecond is incremented.
        LblDisplay.Text = "正在准备开始交卷,倒计时  " & CStr(3 - intSecond)
        intSecond += 1
        If intSecond = 3 Then
            ' The timer is stopped before Submit runs. Submit calls Application.DoEvents, which
            ' would otherwise let a pending tick start grading a second time.
            Timer1.Enabled = False
            Submit()
        End If
    End Sub
    ''' <summary>
    ''' Runs the graders in a fixed order: choice, fill, typing, Windows. TxtScore receives only the
    ''' section totals, while TxtContent receives the totals plus each grader's hint text. The first
    ''' section assigns rather than appends, so both boxes restart here.
    ''' </summary>
    Private Sub Submit()
        Dim str As String = ""
        LblDisplay.Text = "正在交选择题:"
        ' DoEvents lets the status label repaint before the blocking database and file work of
        ' each section.
        Application.DoEvents()
        str = SubmitChoice()
        TxtScore.Text = "选择题成绩为:" & CStr(sigChoiceScore) & "分" & vbCrLf
        TxtContent.Text = "选择题成绩为:" & CStr(sigChoiceScore) & "分" & vbCrLf

        TxtContent.Text = TxtContent.Text & str & vbCrLf
        LblDisplay.Text = "正在交填空题:"
        Application.DoEvents()
        str = SubmitFill()
        TxtScore.Text = TxtScore.Text & "填空题成绩为:" & CStr(sigFillScore) & "分" & vbCrLf
        TxtContent.Text = TxtContent.Text & "填空题成绩为:" & CStr(sigFillScore) & "分" & vbCrLf
        TxtContent.Text = TxtContent.Text & str & vbCrLf

        LblDisplay.Text = "正在交打字题:"
        Application.DoEvents()
        ' The typing grader returns no hint text, so only its total is shown.
        SubmitFinger()
        TxtScore.Text = TxtScore.Text & "打字题成绩为:" & CStr(sigFingerScore) & "分" & vbCrLf
        TxtContent.Text = TxtContent.Text & "打字题成绩为:" & CStr(sigFingerScore) & "分" & vbCrLf & vbCrLf

        LblDisplay.Text = "正在交Windows操作题:"
        Application.DoEvents()
        ' If SubmitWindows stops in its error handler it returns Nothing, which concatenates as an
        ' empty hint.
        str = SubmitWindows()
        TxtScore.Text = TxtScore.Text & "Windows题成绩为:" & CStr(sigWindowsScore) & "分" & vbCrLf
        TxtContent.Text = TxtContent.Text & "Windows题成绩为:" & CStr(sigWindowsScore) & "分" & vbCrLf & "Windwos题错误提示：" & str & vbCrLf & vbCrLf
    End Sub
    ''' <summary>
    ''' Scores each choice row in orderid order. JieMe of the row's result is compared with the
    ''' candidate's da, and a match adds that row's score. Returns a hint list with two items per
    ''' line, or a single no-error line when no item was marked wrong.
    ''' </summary>
    Function SubmitChoice() As String
        On Error GoTo L0
        Dim Display As String
        Dim columns As Integer
        Display = "选择题答案提示：" & vbCrLf
        Application.DoEvents()
        ' Relies on DT being empty on entry, since nothing clears it before this Fill.
        Cmd.CommandText = "select * from choice order by orderid"
        DA.Fill(DT)
        columns = 0
        Do While columns <= DT.Rows.Count - 1
            Application.DoEvents()
            LblDisplay.Text = "正在交选择题 " & CStr(columns + 1) & "/" & CStr(DT.Rows.Count)
            ' UCase and Option Compare Text both ignore case here. For example, a result that
            ' JieMe turns into "B" and a da of "b" count as correct.
            If UCase(JieMe(DT.Rows(columns).Item("result"))) = UCase(DT.Rows(columns).Item("da").ToString) Then
                sigChoiceScore += DT.Rows(columns).Item("score")
                Display = Display & CStr(columns + 1) & ". " & "正确，"
            Else
                ' The answer shown is JieMe of result, the same value the comparison above used.
                Display = Display & CStr(columns + 1) & ". " & "不正确，答案为" & JieMe(CStr(DT.Rows(columns).Item("result"))) & "。 "
            End If
            ' A line break follows each item with an odd zero-based index, that is after items 2,
            ' 4, 6, so hints come in pairs: "1. … 2. …" on the first line.
            If columns Mod 2 <> 0 Then
                Display = Display & vbCrLf
            End If
            columns += 1
        Loop
        DT.Clear()
        ' The no-error check searches the whole hint text for the wrong-answer marker, so a single
        ' wrong item keeps the full list.
        If InStr(Display, "不正确") = 0 Then
            Display = "选择题答案提示：" & "无错误"
        End If
        Return Display
' After the message the function returns Nothing, and the hint text for this section is empty.
' The choice rows are cleared, so that the fill step starts from an empty DT.
L0:
        MsgBox(Err.Description & vbCrLf & "submitchoice")
        DT.Clear()
    End Function
    ''' <summary>
    ''' Works like SubmitChoice, but each fill row accepts two answers, result1 and result2, both
    ''' passed through JieMe and uppercased. The candidate's da scores if it equals either one. Each
    ''' hint sits on its own line.
    ''' </summary>
    Function SubmitFill() As String
        On Error GoTo L0
        Dim Display As String
        Dim columns As Integer
        Dim str1 As String = ""
        Dim str2 As String = ""
        Dim strda As String = ""
        Display = "填空题答案提示：" & vbCrLf
        Application.DoEvents()
        ' There is no order by here, so item numbers follow the row order the query returns.
        Cmd.CommandText = "select * from fill"
        DA.Fill(DT)
        columns = 0
        Do While columns <= DT.Rows.Count - 1
            Application.DoEvents()
            LblDisplay.Text = "正在交填空题 " & CStr(columns + 1) & "/" & CStr(DT.Rows.Count)
            str1 = DT.Rows(columns).Item("result1")
            str1 = JieMe(str1)
            str1 = UCase(str1)

            str2 = DT.Rows(columns).Item("result2")
            str2 = JieMe(str2)
            str2 = UCase(str2)

            ' Concatenating "" turns a null da into an empty string, so an unanswered blank is
            ' compared as "" rather than as a null value.
            strda = DT.Rows(columns).Item("da") & ""
            strda = UCase(strda)
            ' For example, result1 "CPU", result2 "中央处理器" and da "cpu" give str1 = "CPU" = strda,
            ' so the row's score is added.
            If str1 = strda Or str2 = strda Then
                sigFillScore += DT.Rows(columns).Item("score")
                Display = Display & CStr(columns + 1) & ". " & "正确，"
            Else
                Display = Display & CStr(columns + 1) & ". " & "不正确，答案为" & JieMe(CStr(DT.Rows(columns).Item("result1"))) & "或" & JieMe(CStr(DT.Rows(columns).Item("result2"))) & "。 "
            End If
            Display = Display & vbCrLf
            columns += 1
        Loop
        DT.Clear()
        If InStr(Display, "不正确") = 0 Then
            Display = "填空题答案提示：" & "无错误"
        End If
        Return Display
L0:
        ' Shows the error with the step name and returns Nothing. DT keeps whatever rows it had,
        ' and SubmitFinger clears it before its own Fill.
        MsgBox(Err.Description & vbCrLf & "submitfill")
    End Function

    ''' <summary>
    ''' Typing grader with no return value. Each matched character adds 1 divided by the first
    ''' finger row's score, whichever row is being checked. Flag "1" counts characters regardless of
    ''' their order, flag "2" counts position-by-position matches, and rows with any other flag add
    ''' nothing.
    ''' </summary>
    Private Sub SubmitFinger()
        Dim sig As Single
        Dim a As Integer = 0
        Dim b As String = "1"
        Dim str1 As String = ""
        Dim str2 As String = ""
        Dim str3 As Integer = 0
        Application.DoEvents()
        ' Clearing first drops rows left by a step that ended in its error handler.
        DT.Clear()
        Cmd.CommandText = "select * from finger"
        DA.Fill(DT)
        a = 0
        Do While a <= DT.Rows.Count - 1
            ' For example, a first-row score of 50 makes each matched character worth 0.02, so 40
            ' matches add 0.8.
            sig = 1 / DT.Rows(0).Item("score")
            str3 = 0
            str1 = DT.Rows(a).Item("content") & ""
            str2 = DT.Rows(a).Item("result") & ""
            b = DT.Rows(a).Item("flag")
            ' ArrayList.IndexOf and Remove use ordinary string equality, so case matters in this
            ' branch even under Option Compare Text. For example, result "aab" with content "aba"
            ' scores 3, while content "aaa" scores 2 because the pool holds only two a's.
            If b = "1" Then '判断是否分开组
                ' The pool holds this row's characters only.
                ArrListDa.Clear()
                Dim t As Integer = str2.Length
                str3 = 1
                Do While str3 <= t
                    ' Mid is 1-based, so str3 runs from 1 to the length to copy every character of
                    ' result into the pool.
                    ArrListDa.Add(Mid(str2, str3, 1))
                    str3 += 1
                Loop
                t = str1.Length
                str3 = 1
                Do While str3 <= t
                    Dim strd As String = Mid(str1, str3, 1)
                    If ArrListDa.IndexOf(strd) > -1 Then
                        sigFingerScore = sigFingerScore + sig
                        ArrListDa.Remove(strd)
                    End If
                    str3 = str3 + 1
                Loop
            End If
            ' The loop counts over result's length. Mid past the end of content returns "", so
            ' missing characters never match, and = here ignores case. For example, result "abcd"
            ' with content "abx" scores 2.
            If b = "2" Then '判断是否不分组，个数
                Dim t As Integer = str2.Length
                str3 = 1
                Do While str3 <= t
                    If Mid(str1, str3, 1) = Mid(str2, str3, 1) Then
                        sigFingerScore = sigFingerScore + sig
                    End If
                    str3 = str3 + 1
                Loop
            End If
            a = a + 1
        Loop
    End Sub
    ''' <summary>
    ''' Checks Windows file-operation tasks on disk. For each windows row it loads that test's
    ''' windows_answer rows, and each answer row is one check, chosen by type, on a path below
    ''' strKsDir. A check is worth rate times the test's score. Passing checks add to
    ''' sigWindowsScore and failed ones append a bracketed hint with the points lost. An empty hint
    ''' becomes "无错误".
    ''' </summary>
    Function SubmitWindows() As String
        On Error GoTo L0
        Dim strAddress, strCvalue, MyStr As String
        Dim Display As String = ""
        DT.Clear()
        Cmd.CommandText = "select * from windows"
        DT.Clear()
        DA.Fill(DT)
        Dim dtT As New DataTable
        Dim strRead As String = ""
        Dim sigT1, sigT0, lngT, intPos As Integer
        Dim sr As StreamReader
        For sigT0 = 0 To DT.Rows.Count - 1
            ' OleDb matches ? placeholders by position, not by name. Parameters.Clear after the
            ' Fill keeps the next test from getting a second parameter.
            Cmd.CommandText = "select * from windows_answer where testid=?"
            Cmd.Parameters.AddWithValue("@testid", DT.Rows(sigT0).Item("testid"))
            DA.Fill(dtT)
            Cmd.Parameters.Clear()
            For sigT1 = 0 To dtT.Rows.Count - 1
                strAddress = dtT.Rows(sigT1).Item("cvalue")
                Select Case dtT.Rows(sigT1).Item("type")
                    Case "01"   '文件夹存在
                        ' For example, with rate 0.5 and score 4, a passing check adds 2 points
                        ' and a failing one shows "扣2分".
                        If Directory.Exists(strKsDir & "\" & strAddress) Then
                            sigWindowsScore += dtT.Rows(sigT1).Item("rate") * DT.Rows(sigT0).Item("score")
                        Else
                            Display = Display & "【新建文件夹：" & strAddress & "做错了，扣" & dtT.Rows(sigT1).Item("rate") * DT.Rows(sigT0).Item("score") & "分；】"
                        End If
                    Case "02"   '不存在文件夹
                        If Not Directory.Exists(strKsDir & "\" & strAddress) Then
                            sigWindowsScore += dtT.Rows(sigT1).Item("rate") * DT.Rows(sigT0).Item("score")
                        Else
                            Display = Display & "【删除文件夹：" & strAddress & "做错了，扣" & dtT.Rows(sigT1).Item("rate") * DT.Rows(sigT0).Item("score") & "分；】"
                        End If
                    Case "03"   '文件存在
                        If File.Exists(strKsDir & "\" & strAddress) Then
                            sigWindowsScore += dtT.Rows(sigT1).Item("rate") * DT.Rows(sigT0).Item("score")
                        Else
                            Display = Display & "【新建文件：" & strAddress & "做错了，扣" & dtT.Rows(sigT1).Item("rate") * DT.Rows(sigT0).Item("score") & "分；】"
                        End If
                    Case "04"   '文件不存在 
                        If Not File.Exists(strKsDir & "\" & strAddress) Then
                            sigWindowsScore += dtT.Rows(sigT1).Item("rate") * DT.Rows(sigT0).Item("score")
                        Else
                            Display = Display & "【删除文件：" & strAddress & "做错了，扣" & dtT.Rows(sigT1).Item("rate") * DT.Rows(sigT0).Item("score") & "分；】"
                        End If
                    Case "05"   '文件内容正确
                        strCvalue = ""
                        ' cvalue holds "file,text". This loop copies everything before the first
                        ' comma to get the file path relative to strKsDir.
                        For lngT = 1 To Len(strAddress)
                            If Mid(strAddress, lngT, 1) <> "," Then
                                strCvalue = strCvalue & Mid(strAddress, lngT, 1)
                            Else
                                Exit For
                            End If
                        Next
                        If File.Exists(strKsDir & "\" & strCvalue) Then
                            ' The text after the first comma must occur somewhere in the file, and
                            ' InStr here ignores case. For example, "a\b.txt,Hello" passes when
                            ' a\b.txt contains "hello world". Without a comma, InStr gives 0 and
                            ' the whole cvalue is searched for.
                            MyStr = Mid(strAddress, InStr(strAddress, ",") + 1, strAddress.Length)
                            sr = New StreamReader(strKsDir & "\" & strCvalue)
                            strRead = sr.ReadToEnd
                            If InStr(strRead, MyStr) > 0 Then
                                sigWindowsScore += dtT.Rows(sigT1).Item("rate") * DT.Rows(sigT0).Item("score")
                            Else
                                Display = Display & "【文件内容：" & strAddress & "做错了，扣" & dtT.Rows(sigT1).Item("rate") * DT.Rows(sigT0).Item("score") & "分；】"
                            End If
                            sr.Close()
                        End If
                    Case "06"   '属性
                        lngT = 0
                        ' Builds the expected attribute mask. ",+R" must follow the comma
                        ' directly, while "+H" and "+S" may appear anywhere in cvalue.
                        If InStr(dtT.Rows(sigT1).Item("cvalue"), ",+R") > 0 Then
                            lngT = lngT + FileAttributes.ReadOnly
                        End If
                        If InStr(dtT.Rows(sigT1).Item("cvalue"), "+H") > 0 Then
                            lngT = lngT + FileAttributes.Hidden
                        End If
                        If InStr(dtT.Rows(sigT1).Item("cvalue"), "+S") > 0 Then
                            lngT = lngT + FileAttributes.System
                        End If
                        strCvalue = ""
                        For intPos = 1 To Len(strAddress)
                            If Mid(strAddress, intPos, 1) <> "," Then
                                strCvalue = strCvalue & Mid(strAddress, intPos, 1)
                            Else
                                Exit For
                            End If
                        Next
                        If File.Exists(strKsDir & "\" & strCvalue) Then
                            ' Archive is always added and the comparison is exact. For example,
                            ' "x.txt,+R+H" gives 1 + 2 + 32 = 35, so the file must carry exactly
                            ' ReadOnly, Hidden and Archive; an extra or missing flag fails.
                            If lngT + FileAttributes.Archive = My.Computer.FileSystem.GetFileInfo(strKsDir & "\" & strCvalue).Attributes Then
                                sigWindowsScore += dtT.Rows(sigT1).Item("rate") * DT.Rows(sigT0).Item("score")
                            Else
                                Display = Display & "【改文件属性：" & strAddress & "做错了，扣" & dtT.Rows(sigT1).Item("rate") * DT.Rows(sigT0).Item("score") & "分；】"
                            End If
                        End If
                    Case "07"   '创建快捷方式
                        strCvalue = ""
                        MyStr = ""
                        ' cvalue holds "target,shortcut": the target path before the comma and the
                        ' shortcut file after it.
                        For intPos = 1 To Len(strAddress)
                            If Mid(strAddress, intPos, 1) <> "," Then
                                strCvalue = strCvalue & Mid(strAddress, intPos, 1)
                            Else
                                Exit For
                            End If
                        Next
                        MyStr = Mid(strAddress, InStr(strAddress, ",") + 1, strAddress.Length)
                        If File.Exists(strKsDir & "\" & MyStr) Then
                            ' The shortcut file is read as plain text, and both it and the target
                            ' are uppercased before searching.
                            sr = New StreamReader(strKsDir & "\" & MyStr)
                            strRead = sr.ReadToEnd
                            sr.Close()
                            strRead = UCase(strRead)
                            strCvalue = UCase(strCvalue)
                            For intPos = 1 To Len(strCvalue)
                                If Mid(strCvalue, Len(strCvalue) - intPos + 1, 1) = "\" Then
                                    Exit For
                                End If
                            Next
                            ' Drops everything up to the first backslash, so "DIR\SUB\A.TXT"
                            ' becomes "SUB\A.TXT". With no backslash, InStr gives 0 and the whole
                            ' name is kept.
                            strCvalue = Mid(strCvalue, InStr(strCvalue, "\") + 1, strCvalue.Length)
                            If InStr(strRead, strCvalue) > 0 Then
                                sigWindowsScore += dtT.Rows(sigT1).Item("rate") * DT.Rows(sigT0).Item("score")
                            Else
                                Display = Display & "【创建快捷方式：" & strAddress & "做错了，扣" & dtT.Rows(sigT1).Item("rate") * DT.Rows(sigT0).Item("score") & "分；】"
                            End If
                        End If
                End Select
            Next
            ' Fill appends, so this test's answers are cleared before the next test's answers are
            ' loaded.
            dtT.Clear()
        Next
        DT.Clear()
        If Display = "" Then
            Display = "无错误"
        End If
        Return Display
L0:
        ' Shows the error with the step name and returns Nothing, which Submit prints as an empty
        ' hint.
        MsgBox(Err.Description & vbCrLf & "submitwindows")
    End Function
    ''' <summary>
    ''' Grades Word tasks with Spire.Doc. For each word row whose testid.docx exists in strKsDir, it
    ''' loads the file in read mode and applies each word1 check, chosen by ident, on the first
    ''' section. A passing check adds rate times the test's score, and a failing one adds a hint.
    ''' Documents that are missing are skipped. There is no error handler, so an exception here
    ''' reaches the caller.
    ''' </summary>
    Function SubmitWord() As String
        Dim strDisplay As String = ""
        Dim dtM As New DataTable
        Dim dtDetail As New DataTable
        Dim daDetail As New OleDb.OleDbDataAdapter
        Dim cmdDetail As New OleDb.OleDbCommand
        cmdDetail.Connection = M1.CnDbAccess
        daDetail.SelectCommand = cmdDetail
        cmdDetail.CommandText = "select * from word"
        daDetail.Fill(dtM)
        ' One Document object is reused: each file is loaded into it and closed after its checks.
        Dim doc As New Document()
        Dim aa As Object
        Dim i, j, startaddress As Integer
        Dim txtRange As Spire.Doc.Fields.TextRange
        Dim tep, cr As String
        For i = 0 To dtM.Rows.Count - 1
            If System.IO.File.Exists(strKsDir & "\" & dtM.Rows(i).Item("testid") & ".docx") Then
                doc.LoadFromFileInReadMode(strKsDir & "\" & dtM.Rows(i).Item("testid") & ".docx", FileFormat.Docx)
                cmdDetail.CommandText = "select * from word1 where testid=?"
                cmdDetail.Parameters.AddWithValue("@testid", dtM.Rows(i).Item("testid"))
                daDetail.Fill(dtDetail)
                cmdDetail.Parameters.Clear()
                For j = 0 To dtDetail.Rows.Count - 1
                    cr = dtDetail.Rows(j).Item("ident")
                    Select Case cr
                        Case "字体"
                            startaddress = dtDetail.Rows(j).Item("address")
                            aa = dtDetail.Rows(j).Item("cvalue")
                            ' address is a 1-based paragraph number, hence the -1. Character
                            ' checks look only at the paragraph's first child. ccr2 is an Object,
                            ' so CharacterFormat is resolved by late binding at run time.
                            Dim ccr2 As Object = (doc.Sections(0).Paragraphs(startaddress - 1)).ChildObjects(0)
                            If ccr2.CharacterFormat.FontName = aa Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【字体：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "字号"
                            startaddress = dtDetail.Rows(j).Item("address")
                            aa = dtDetail.Rows(j).Item("cvalue")
                            Dim ccr2 As Object = (doc.Sections(0).Paragraphs(startaddress - 1)).ChildObjects(0)
                            If ccr2.CharacterFormat.FontSize = aa Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【字号：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "文字颜色"
                            startaddress = dtDetail.Rows(j).Item("address")
                            aa = dtDetail.Rows(j).Item("cvalue")
                            Dim ccr2 As Object = (doc.Sections(0).Paragraphs(startaddress - 1)).ChildObjects(0)
                            tep = ccr2.CharacterFormat.TextColor.Name.ToString
                            ' Three TextColor names are turned into the numeric strings used in
                            ' cvalue; any other color is compared by its Name text. The hint shows
                            ' the color that was found, not the expected one.
                            If tep = "ffffff00" Then tep = "65535"
                            If tep = "ffff0000" Then tep = "255"
                            If tep = "ff0000ff" Then tep = "16711680"
                            If tep = aa Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【文字颜色：" & tep & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "字型加粗"
                            startaddress = dtDetail.Rows(j).Item("address")
                            aa = dtDetail.Rows(j).Item("cvalue")
                            txtRange = doc.Sections(0).Paragraphs(startaddress - 1).ChildObjects(0)
                            ' CBool turns cvalue text such as "True" or "1" into a Boolean before
                            ' it is compared with the bold flag.
                            If txtRange.CharacterFormat.Font.Bold = CBool(aa) Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【字型加粗：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "字型倾斜"
                            startaddress = dtDetail.Rows(j).Item("address")
                            aa = dtDetail.Rows(j).Item("cvalue")
                            Dim ccr2 As Object = (doc.Sections(0).Paragraphs(startaddress - 1)).ChildObjects(0)
                            If ccr2.CharacterFormat.Font.Italic = CBool(aa) Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【字型倾斜：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "下划线"
                            startaddress = dtDetail.Rows(j).Item("address")
                            aa = dtDetail.Rows(j).Item("cvalue")
                            Dim ccr2 As Object = (doc.Sections(0).Paragraphs(startaddress - 1)).ChildObjects(0)
                            If ccr2.CharacterFormat.UnderlineStyle = aa Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【下划线：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "对齐方式"
                            startaddress = dtDetail.Rows(j).Item("address")
                            aa = dtDetail.Rows(j).Item("cvalue")
                            ' Val turns cvalue into a number so it can be compared with the
                            ' alignment enum value.
                            If doc.Sections(0).Paragraphs(startaddress - 1).Format.HorizontalAlignment = Val(aa) Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【对齐方式：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "纸张大小"
                            startaddress = dtDetail.Rows(j).Item("address")
                            aa = dtDetail.Rows(j).Item("cvalue")
                            Dim kuan1, kuan2, kuan3 As Single
                            ' Height and width are each divided by 28 and then multiplied, and the
                            ' product passes when it is within 50 of cvalue. For example, a page
                            ' of 840 by 588 gives 30 × 21 = 630, which matches a cvalue of 600 but
                            ' not 560.
                            kuan1 = doc.Sections(0).PageSetup.PageSize.Height / 28
                            kuan2 = doc.Sections(0).PageSetup.PageSize.Width / 28
                            kuan3 = kuan1 * kuan2

                            If Math.Abs(kuan3 - Val(aa)) < 50 Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【纸张大小：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "左边距"
                            ' Margins are compared as text, so the formatting must match exactly.
                            ' A margin of 90 gives "90", which equals a cvalue of "90" but not
                            ' "90.0".
                            Dim s1 = doc.Sections(0).PageSetup.Margins.Left.ToString
                            Dim s2 = dtDetail.Rows(j).Item("cvalue").ToString
                            If s1 = s2 Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【左边距：" & s2 & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "右边距"
                            Dim s1 = doc.Sections(0).PageSetup.Margins.Right.ToString
                            Dim s2 = dtDetail.Rows(j).Item("cvalue").ToString
                            If s1 = s2 Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【右边距：" & s2 & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "上边距"
                            Dim s1 = doc.Sections(0).PageSetup.Margins.Top.ToString
                            Dim s2 = dtDetail.Rows(j).Item("cvalue").ToString
                            If s1 = s2 Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【上边距：" & s2 & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "下边距"
                            Dim s1 = doc.Sections(0).PageSetup.Margins.Bottom.ToString
                            Dim s2 = dtDetail.Rows(j).Item("cvalue").ToString
                            If s1 = s2 Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【下边距：" & s2 & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "页眉内容"
                            aa = dtDetail.Rows(j).Item("cvalue")
                            ' Any exception while reading the header's first paragraph counts as a
                            ' wrong answer and adds the same hint.
                            Try
                                Dim ff = (doc.Sections(0).HeadersFooters.Header).Paragraphs(0).Text
                                ' This is a contains check that ignores case: a header "Annual
                                ' Report" passes for a cvalue of "report".
                                If InStr(ff, aa) > 0 Then
                                    sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                                Else
                                    strDisplay = strDisplay & "【页眉内容：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                                End If
                            Catch ex As Exception
                                strDisplay = strDisplay & "【页眉内容：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End Try
                        Case "页脚内容"
                            aa = dtDetail.Rows(j).Item("cvalue")
                            Try
                                Dim ff = (doc.Sections(0).HeadersFooters.Footer).Paragraphs(0).Text
                                If InStr(ff, aa) > 0 Then
                                    sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                                Else
                                    strDisplay = strDisplay & "【页脚内容：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                                End If
                            Catch ex As Exception
                                strDisplay = strDisplay & "【页脚内容：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End Try
                        Case "页眉距边界"
                            Dim s1 = doc.Sections(0).PageSetup.HeaderDistance.ToString
                            Dim s2 = dtDetail.Rows(j).Item("cvalue").ToString
                            If s1 = s2 Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【页眉距边界：" & s2 & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "页脚距边界"
                            Dim s1 = doc.Sections(0).PageSetup.FooterDistance.ToString
                            Dim s2 = dtDetail.Rows(j).Item("cvalue").ToString
                            If s1 = s2 Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【页脚距边界：" & s2 & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "左缩进" '段落
                            startaddress = dtDetail.Rows(j).Item("address")
                            Dim tempst As Single = doc.Sections(0).Paragraphs(startaddress - 1).Format.LeftIndent
                            aa = dtDetail.Rows(j).Item("cvalue")
                            ' Indents pass when they are less than 2 away from cvalue. For
                            ' example, 20.5 against "21" passes and 18.5 does not.
                            If Math.Abs(tempst - aa) < 2 Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【左缩进：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "右缩进" '段落
                            startaddress = dtDetail.Rows(j).Item("address")
                            Dim tempst As Single = doc.Sections(0).Paragraphs(startaddress - 1).Format.RightIndent
                            aa = dtDetail.Rows(j).Item("cvalue")
                            If Math.Abs(tempst - aa) < 2 Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【右缩进：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "首行或悬挂缩进" '段落
                            startaddress = dtDetail.Rows(j).Item("address")
                            Dim tempst As Single = doc.Sections(0).Paragraphs(startaddress - 1).Format.FirstLineIndent
                            aa = dtDetail.Rows(j).Item("cvalue")
                            If Math.Abs(tempst - aa) < 2 Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【首行或悬挂缩进：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "段前间距" '段落
                            startaddress = dtDetail.Rows(j).Item("address")
                            Dim tempst As Single = doc.Sections(0).Paragraphs(startaddress - 1).Format.BeforeSpacing
                            aa = dtDetail.Rows(j).Item("cvalue")
                            ' Spacing must equal Val(cvalue) exactly; unlike the indents, it has
                            ' no tolerance.
                            If tempst = Val(aa) Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【段前间距：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "段后间距" '段落
                            startaddress = dtDetail.Rows(j).Item("address")
                            Dim tempst As Single = doc.Sections(0).Paragraphs(startaddress - 1).Format.AfterSpacing
                            aa = dtDetail.Rows(j).Item("cvalue")
                            If tempst = Val(aa) Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【段后间距：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "行间距" '段落
                            startaddress = dtDetail.Rows(j).Item("address")
                            Dim tempst As Single = doc.Sections(0).Paragraphs(startaddress - 1).Format.LineSpacing
                            aa = dtDetail.Rows(j).Item("cvalue")
                            If tempst = Val(aa) Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【行间距：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                        Case "段落样式" '段落
                            startaddress = dtDetail.Rows(j).Item("address")
                            Dim tempst As String = doc.Sections(0).Paragraphs(startaddress - 1).Format.OutlineLevel.ToString
                            aa = dtDetail.Rows(j).Item("cvalue").ToString
                            ' Two Chinese heading names are mapped to OutlineLevel enum names. Any
                            ' other cvalue must already match the enum's ToString text, such as
                            ' "Level3".
                            If aa = "标题1" Then aa = "Level1"
                            If aa = "标题2" Then aa = "Level2"

                            If tempst = aa Then
                                sigWordScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strDisplay = strDisplay & "【大纲级别：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                    End Select
                Next
                ' Closing the document and clearing dtDetail lets the next file and its rows start
                ' fresh.
                doc.Close()
                dtDetail.Clear()
            End If
        Next
        dtM.Clear()
        If strDisplay = "" Then strDisplay = "无错误"
        SubmitWord = strDisplay
    End Function

    ''' <summary>
    ''' Grades Excel tasks through Excel interop. One Excel instance opens each existing testid.xlsx
    ''' from strKsDir. Each excel1 row with ident "文本型值" compares the cell at address on the first
    ''' worksheet with cvalue; rows with other idents are ignored. Hints and "无错误" work as in the
    ''' other graders, and there is no error handler.
    ''' </summary>
    Function SubmitExcel() As String
        SubmitExcel = ""
        Dim strdisplay As String = ""
        Dim dtM As New DataTable
        Dim dtDetail As New DataTable
        Dim daDetail As New OleDb.OleDbDataAdapter
        Dim cmdDetail As New OleDb.OleDbCommand
        cmdDetail.Connection = M1.CnDbAccess
        daDetail.SelectCommand = cmdDetail

        cmdDetail.CommandText = "select * from excel"
        daDetail.Fill(dtM)
        Dim oBook As New Excel.Application
        Dim cBook As Excel.Workbook
        Dim cSheet As Excel.Worksheet
        Dim aa As Object
        Dim i, j As Integer
        Dim cr, ad As String
        For i = 0 To dtM.Rows.Count - 1
            If System.IO.File.Exists(strKsDir & "\" & dtM.Rows(i).Item("testid") & ".xlsx") Then
                cBook = oBook.Workbooks.Open(strKsDir & "\" & dtM.Rows(i).Item("testid") & ".xlsx")
                ' Excel worksheets are 1-based, so this is the first sheet.
                cSheet = cBook.Worksheets(1)
                cmdDetail.CommandText = "select * from excel1 where testid=?"
                cmdDetail.Parameters.AddWithValue("@testid", dtM.Rows(i).Item("testid"))
                daDetail.Fill(dtDetail)
                cmdDetail.Parameters.Clear()
                For j = 0 To dtDetail.Rows.Count - 1
                    cr = dtDetail.Rows(j).Item("ident")
                    ad = dtDetail.Rows(j).Item("address")
                    aa = dtDetail.Rows(j).Item("cvalue")
                    Select Case cr
                        Case "文本型值"
                            ' Value and cvalue are both Object, so = is late bound. Under Option
                            ' Compare Text, a text cell "Abc" equals a cvalue of "abc".
                            If cSheet.Range(ad).Value = aa Then
                                sigExcelScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                            Else
                                strdisplay = strdisplay & "【文本型值：" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                            End If
                    End Select
                Next
                ' Fill appends, so the next workbook's rows must not join these.
                dtDetail.Clear()
            End If
        Next
        ' Quit ends the single Excel instance after all workbooks have been checked.
        oBook.Quit()
        If strdisplay = "" Then
            strdisplay = "无错误"
        End If
        SubmitExcel = strdisplay
    End Function
    ''' <summary>
    ''' Grades VBA tasks by running the candidate's macros. For each vba row whose testid.xlsm
    ''' exists, it opens the file in one Excel instance and, for each vba1 row, either checks a
    ''' shape name or writes inputs into cells, runs macro sheet1.&lt;cvalue&gt; and reads a result
    ''' cell. Any runtime error jumps to L0. When at least one hint was written, the first vba row's
    ''' display text is appended.
    ''' </summary>
    Function SubmitVBA() As String
        On Error GoTo L0
        Dim strDisplay As String = ""
        Dim dtM As New DataTable
        Dim dtDetail As New DataTable
        Dim daDetail As New OleDb.OleDbDataAdapter
        Dim cmdDetail As New OleDb.OleDbCommand
        Dim TempWorkbook As Microsoft.Office.Interop.Excel.Workbook
        cmdDetail.Connection = M1.CnDbAccess
        daDetail.SelectCommand = cmdDetail
        cmdDetail.CommandText = "select * from vba"
        daDetail.Fill(dtM)
        ' Read before the loop so that the error path can return it. An empty vba table raises an
        ' error here and goes to L0.
        Dim strdis As String = dtM.Rows(0).Item("display").ToString

        Dim oBook As New Excel.Application
        Dim oSheet As Excel.Worksheet
        Dim aa As Object
        Dim i, j As Integer
        Dim cr, tep As String
        For i = 0 To dtM.Rows.Count - 1
            If System.IO.File.Exists(strKsDir & "\" & dtM.Rows(i).Item("testid") & ".xlsm") Then
                ' Open's second and third arguments are UpdateLinks False and ReadOnly True, so
                ' the inputs written below are never saved into the candidate's file.
                TempWorkbook = oBook.Workbooks.Open(strKsDir & "\" & dtM.Rows(i).Item("testid") & ".xlsm", False, True)
                oSheet = TempWorkbook.Worksheets(1)

                cmdDetail.CommandText = "select * from vba1 where testid=?"
                cmdDetail.Parameters.AddWithValue("@testid", dtM.Rows(i).Item("testid"))
                daDetail.Fill(dtDetail)
                cmdDetail.Parameters.Clear()
                For j = 0 To dtDetail.Rows.Count - 1
                    cr = dtDetail.Rows(j).Item("ident")
                    tep = dtDetail.Rows(j).Item("address")
                    aa = dtDetail.Rows(j).Item("cvalue")
                    Select Case cr
                        Case "控件存在"
                            ' Compares the uppercased name of the shape at index 0 with cvalue.
                            If UCase(oSheet.Shapes(0).Name) = aa Then
                                If Err.Number = 0 Then '控件存在不执行不是 错误
                                    sigVBAScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                                Else
                                    strDisplay = strDisplay & "控件存在" & aa & "做错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                                End If
                            End If
                            ' Err.Number is reset after each check so that an old error code
                            ' cannot affect the next check.
                            Err.Number = 0
                        Case "运行宏"
                            ' address holds "input,expected". For example, "12,144" puts "12" in
                            ' A1 and passes when the trimmed A2 reads "144" after the macro runs.
                            Dim strInput As String = Mid(dtDetail.Rows(j).Item("address"), 1, InStr(dtDetail.Rows(j).Item("address"), ",") - 1)
                            Dim strExpect As String = Mid(dtDetail.Rows(j).Item("address"), InStr(dtDetail.Rows(j).Item("address"), ",") + 1, Len(dtDetail.Rows(j).Item("address")))
                            oSheet.Range("a1").Value = strInput
                            ' The macro name comes from cvalue, prefixed with the sheet1 code
                            ' module.
                            oBook.Run("sheet1." & aa)
                            If Trim(CStr(oSheet.Range("a2").Value)) = strExpect Then
                                If Err.Number = 0 Then '运行宏不执行不是 错误
                                    sigVBAScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                                Else
                                    strDisplay = strDisplay & "程序代码写错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                                End If
                            End If
                            Err.Number = 0
                        Case "实验8_3"
                            ' Seeds fixed data: "1001" in A3:A5 and "1003" in A9:A10, each with 1
                            ' in column B, and "a" in A6:A8 and A11. It then runs the macro and
                            ' passes only if B12 holds 5.
                            oSheet.Range("a3").Value = "1001"
                            oSheet.Range("b3").Value = 1

                            oSheet.Range("a4").Value = "1001"
                            oSheet.Range("b4").Value = 1

                            oSheet.Range("a5").Value = "1001"
                            oSheet.Range("b5").Value = 1

                            oSheet.Range("a6").Value = "a"
                            oSheet.Range("a7").Value = "a"
                            oSheet.Range("a8").Value = "a"

                            oSheet.Range("a9").Value = "1003"
                            oSheet.Range("b9").Value = 1

                            oSheet.Range("a10").Value = "1003"
                            oSheet.Range("b10").Value = 1

                            oSheet.Range("a11").Value = "a"
                            oBook.Run("sheet1." & aa)
                            If oSheet.Range("b12").Value = 5 Then
                                If Err.Number = 0 Then '运行宏不执行不是 错误
                                    sigVBAScore += dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score")
                                Else
                                    strDisplay = strDisplay & "程序代码写错了，扣" & dtDetail.Rows(j).Item("rate") * dtM.Rows(i).Item("score") & "分；】"
                                End If
                            End If
                            Err.Number = 0
                    End Select

                Next
                dtDetail.Clear()
                ' Only a workbook opened above is closed, and once only.
                oBook.CalculateBeforeSave = False
                ' Close(False) discards the cell values written by the checks and macros.
                TempWorkbook.Close(False)
                TempWorkbook = Nothing
            End If
        Next
        ' Quit ends the single Excel instance after the last workbook.
        oBook.Quit()
        If strDisplay = "" Then
            strDisplay = "无错误"
        Else
            ' The first vba row's display text follows the hints only when something was marked
            ' wrong.
            strDisplay = strDisplay & strdis
        End If
        SubmitVBA = strDisplay
        Exit Function
L0:
        ' Closes what is open, shows the message and returns only the display text of the first vba
        ' row.
        If TempWorkbook IsNot Nothing Then TempWorkbook.Close(False)
        If oBook IsNot Nothing Then oBook.Quit()
        MsgBox("可能Excel版本不对，则不能判VBA题，此版本是需要安装Excel 2010。" & vbCrLf & "或者是命令按钮控件不存在，请参照答案提示。")
        SubmitVBA = strdis
    End Function
    Private Sub ButReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButReturn.Click
        Me.Close()
    End Sub

    Private Sub FrmSubmitComputer_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' The text boxes span the form width less 10. The content box ends 150 above the form's
        ' bottom edge.
        TxtScore.Width = Me.Width - 10
        TxtContent.Width = TxtScore.Width
        TxtContent.Height = Me.Height - TxtContent.Top - 150
        ' Buttons sit 10 below whichever box is showing, so the layout matches ButLook_Click after
        ' the details are revealed.
        If TxtContent.Visible = False Then
            ButLook.Top = TxtScore.Top + TxtScore.Height + 10
        Else
            ButLook.Top = TxtContent.Top + TxtContent.Height + 10
        End If
        ButReturn.Top = ButLook.Top
        ButCopy.Top = ButLook.Top
    End Sub

    Private Sub ButLook_Click(sender As Object, e As EventArgs) Handles ButLook.Click
        ' Reveals the detailed hints and the copy button, then moves all three buttons below the
        ' content box.
        TxtContent.Visible = True
        ButCopy.Visible = True
        ButLook.Top = TxtContent.Top + TxtContent.Height + 10
        ButReturn.Top = ButLook.Top
        ButCopy.Top = ButLook.Top
    End Sub

    Private Sub ButCopy_Click(sender As Object, e As EventArgs) Handles ButCopy.Click
        ' Clipboard.SetText rejects an empty string with an exception, so this relies on
        ' TxtContent holding text.
        Clipboard.SetText(TxtContent.Text)
        ButCopy.Text = "已复制"
    End Sub
End Class
