' Checks whether a set of conditions holds on the local machine: folders, files and their contents
' or attributes, installed printers, cell and page settings in Excel workbooks, and the results of
' macros run inside a workbook. Each checker takes a two-character type code that selects one
' test, plus a value and a base folder. It returns True only when that test passes and otherwise
' stays False. The Excel checkers start their own Excel instance, open the named workbook
' read-only where a case needs it, inspect it, then close it and quit Excel; an error handler
' quits Excel on any failure. Text comparison mode makes the string =, Select Case and InStr
' comparisons here case-insensitive.
Option Compare Text

Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop

Module M3
    Private Declare Sub keybd_event Lib "user32.dll" Alias "keybd_event" _
(ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
    Public bolIfSybgFile As Boolean
    Dim DA As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim Cmd As New MySql.Data.MySqlClient.MySqlCommand
    Dim Cmd1 As New System.Data.OleDb.OleDbCommand

    ''' <summary>
    ''' Runs one file-system or printer test chosen by strType; names are joined to strPath with a
    ''' backslash, so strPath is expected without a trailing one.
    ''' </summary>
    Private Function SubMitWindows(ByVal cValue As String, ByVal strType As String, ByVal strPath As String) As Boolean

        ' Each case only ever sets True on success, so an unknown strType or a failed test returns
        ' False.
        SubMitWindows = False
        '**************************************************************
        '01	 判断指定文件夹是否存在
        '02	 判断指定文件夹是否不存在
        '03   判断指定文件是否存在
        '04	 判断指定文件是否不存在
        '05   判断文件是否包含指定内容
        '06   读取文件属性
        '07	 判断指定文件内容是否包含指定文件名
        '08	判断指定文件（学号）是否存在
        '09	判断指定文件是否包含指定文件名
        '10	判断指定打印机是否已安装


        Dim i As Integer
        ' Starting empty matters because case 09 appends to Tmp$ without clearing it first.
        Dim Tmp$ = ""
        Dim abc As Integer
        Dim strpath1 As String
        Dim strPathNew As String
        Dim LNum As Integer
        Dim Item As String

        Select Case strType

            ' Cases 01 and 02 test whether folder cValue under strPath exists or is absent; cases
            ' 03 and 04 do the same for a file.
            Case "01"

                If My.Computer.FileSystem.DirectoryExists(strPath & "\" & cValue) Then
                    SubMitWindows = True
                Else
                End If

                Exit Function

            Case "02"

                If Not My.Computer.FileSystem.DirectoryExists(strPath & "\" & cValue) Then
                    SubMitWindows = True
                Else
                End If

                Exit Function

            Case "03"

                If My.Computer.FileSystem.FileExists(strPath & "\" & cValue) Then
                    SubMitWindows = True
                Else
                End If

                Exit Function

            Case "04"

                If Not My.Computer.FileSystem.FileExists(strPath & "\" & cValue) Then
                    SubMitWindows = True
                Else
                End If

                Exit Function

            Case "05"
                ' cValue is expected as "file,text": the loop copies characters up to the first
                ' comma into Tmp$ and leaves i on the comma, so Right takes everything after it.
                ' For "a.txt,HELLO" (length 11) the comma is at 6, Tmp$ is "a.txt" and
                ' Right(cValue, 5) is "HELLO".
                LNum = Len(cValue)

                For i = 1 To LNum
                    If Mid(cValue, i, 1) <> "," Then
                        Tmp$ = Tmp$ & Mid(cValue, i, 1)
                    Else
                        Exit For
                    End If
                Next

                strpath1 = Right(cValue, Len(cValue) - i)

                If My.Computer.FileSystem.FileExists(strPath & "\" & Tmp$) Then
                    strPathNew = ""
                    ' The whole file is read as text and uppercased; under text comparison the
                    ' InStr match is case-insensitive either way, so "hello" in the file matches
                    ' "HELLO".
                    strPathNew = UCase(IO.File.ReadAllText(strPath & "\" & Tmp$))

                    If InStr(strPathNew, strpath1) > 0 Then
                        SubMitWindows = True
                    Else
                    End If

                End If

                Exit Function

            Case "06"
                ' abc accumulates the expected attribute flags. ",+R" must come right after the
                ' comma, so the read-only flag is only seen when it is listed first, while "+H"
                ' and "+S" are found anywhere.
                abc = 0

                '只读
                If InStr(cValue, ",+R") > 0 Then
                    abc = abc + IO.FileAttributes.ReadOnly
                Else
                End If

                '隐藏
                If InStr(cValue, "+H") > 0 Then
                    abc = abc + IO.FileAttributes.Hidden
                Else
                End If

                '系统
                If InStr(cValue, "+S") > 0 Then
                    abc = abc + IO.FileAttributes.System
                Else
                End If

                '处理文件名
                Tmp$ = ""

                ' The file name is again the text before the first comma; with no comma the whole
                ' value is used.
                LNum = Len(cValue)

                For i = 1 To LNum
                    If Mid(cValue, i, 1) <> "," Then
                        Tmp$ = Tmp$ & Mid(cValue, i, 1)
                    Else
                        Exit For
                    End If
                Next

                If My.Computer.FileSystem.FileExists(strPath & "\" & Tmp$) Then
                    Dim strFile As System.IO.FileInfo
                    strFile = New System.IO.FileInfo(strPath & "\" & Tmp$)

                    ' The file must carry exactly the listed flags plus Archive and nothing else.
                    ' For "x.doc,+R+H" abc is 1 + 2 = 3, and the attributes must equal 35 (3 plus
                    ' Archive's 32).
                    If abc + IO.FileAttributes.Archive = CInt(strFile.Attributes) Then
                        SubMitWindows = True
                    Else
                    End If

                    strFile = Nothing
                Else
                End If

                Exit Function

            Case "07"
                ' cValue here is "path,listfile": the last segment of the path before the comma is
                ' searched for inside the text of the file named after it.
                Tmp$ = ""
                Dim strPathQuery As String = ""
                LNum = Len(cValue)

                For i = 1 To LNum
                    If Mid(cValue, i, 1) <> "," Then
                        Tmp$ = Tmp$ & Mid(cValue, i, 1)
                    Else
                        Exit For
                    End If
                Next

                strPathQuery = Right(cValue, Len(cValue) - i)

                If My.Computer.FileSystem.FileExists(strPath & "\" & strPathQuery) Then
                    Dim strPathNewTemp As String = ""
                    strPathNewTemp = UCase(IO.File.ReadAllText(strPath & "\" & strPathQuery))
                    strPathNewTemp = UCase(strPathNewTemp)
                    LNum = Len(Tmp$)

                    ' Walks backward from the end of Tmp$ until a backslash; i then counts from
                    ' the end to it, so Right(Tmp$, i - 1) is the last path segment. For
                    ' "C:\A\b.doc" (length 10) the backslash is found at i = 6 and the name is
                    ' "b.doc"; with no backslash i ends at length + 1 and the whole string is
                    ' kept.
                    For i = 1 To LNum
                        If Mid(Tmp$, Len(Tmp$) - i + 1, 1) = "\" Then
                            Exit For
                        Else
                        End If
                    Next

                    Tmp$ = Right(Tmp$, i - 1)


                    If InStr(strPathNewTemp, Tmp$) > 0 Then
                        SubMitWindows = True
                    Else
                    End If

                End If

                Exit Function

            Case "08"

                ' The file name is M2.strXh, a dot and cValue, so strXh "A" with cValue "txt"
                ' looks for strPath\A.txt.
                If My.Computer.FileSystem.FileExists(strPath & "\" & M2.strXh & "." & cValue) Then
                    SubMitWindows = True
                Else
                End If

                Exit Function

            Case "09"
                ' Same "file,text" split and content search as case 05, except the file name gets
                ' the M2.strXh prefix and a dot before it is looked up.
                LNum = Len(cValue)

                For i = 1 To LNum
                    If Mid(cValue, i, 1) <> "," Then
                        Tmp$ = Tmp$ & Mid(cValue, i, 1)
                    Else
                        Exit For
                    End If
                Next

                Tmp$ = M2.strXh & "." & Tmp$

                strpath1 = Right(cValue, Len(cValue) - i)

                If My.Computer.FileSystem.FileExists(strPath & "\" & Tmp$) Then
                    strPathNew = ""
                    strPathNew = UCase(IO.File.ReadAllText(strPath & "\" & Tmp$))

                    If InStr(strPathNew, strpath1) > 0 Then
                        SubMitWindows = True
                    Else
                    End If

                End If

                Exit Function

            Case "10"

                ' Matches when any installed printer name equals cValue; the equality is
                ' case-insensitive under text comparison, and the loop stops at the first match.
                For Each Item In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If UCase(cValue) = Item Then
                        SubMitWindows = True
                        Exit For
                    Else
                    End If
                Next


                Exit Function

            Case Else
        End Select

    End Function
    ''' <summary>
    ''' Runs one Excel check chosen by strType against workbook strFileName in strPath. Most cases
    ''' take strAddess as "sheet!range", where the part before "!" goes through Val as a sheet
    ''' index, so "2!B3" means the second worksheet and cell B3. A missing "!" gives Left a length
    ''' of -1, which raises an error and lands in err11 with the result still False.
    ''' </summary>
    Private Function SubMitExcel(ByVal strFileName As String, ByVal strAddess As String, ByVal cValue As String, ByVal strType As String, ByVal strPath As String) As Boolean
        Dim objExcel As Excel.Application
        Dim objbook As Excel.Workbook
        Dim objSheet As Excel.Worksheet
        Dim abc As Integer
        Dim strSheet As String = ""

        SubMitExcel = False

        ' Any error, such as a missing sheet, chart or pivot table or a wrong password, jumps to
        ' err11; the result keeps whatever value was set before the error.
        On Error GoTo err11

        ' A new Excel instance is started on each call; both the normal exit and err11 call Quit
        ' on it.
        objExcel = New Excel.Application
        objSheet = New Excel.Worksheet

        Select Case strType

            Case "01"

                ' Case 01 opens no workbook, so the later objbook.Close fails on Nothing and
                ' control reaches err11, which quits Excel while keeping the True already set.
                If My.Computer.FileSystem.FileExists(strPath & "\" & cValue) Then
                    SubMitExcel = True
                Else
                End If

            Case "02"
                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)

                ' The sheet at index Val(strAddess) must be named cValue, compared
                ' case-insensitively.
                If UCase(objbook.Sheets(Val(strAddess)).Name) = cValue Then
                    SubMitExcel = True
                Else
                End If

            Case "03"
                strSheet = Left(strAddess, InStr(strAddess, "!") - 1)
                Dim strpath1 As String = Mid(strAddess, InStr(strAddess, "!") + 1, Len(strAddess))
                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)
                objSheet = objbook.Worksheets(Val(strSheet))

                ' Both the cell formula and cValue lose apostrophes and spaces before comparing,
                ' so a formula "=SUM(A1: A3)" matches "=sum(a1:a3)".
                If TrimDYH(UCase(objSheet.Range(strpath1).Formula)) = TrimDYH(cValue) Then
                    SubMitExcel = True
                Else
                End If

            Case "04"
                strSheet = Left(strAddess, InStr(strAddess, "!") - 1)
                Dim strpath1 As String = Mid(strAddess, InStr(strAddess, "!") + 1, Len(strAddess))
                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)
                objSheet = objbook.Worksheets(Val(strSheet))

                ' Maps the alignment name in cValue to a numeric horizontal alignment value; a
                ' name not listed leaves abc at 0.
                abc = 0
                Select Case cValue
                    Case "靠左"
                        abc = -4131
                    Case "居中"
                        abc = -4108
                    Case "常规"
                        abc = 1
                    Case "靠右"
                        abc = -4152
                    Case "填充"
                        abc = 5
                    Case "两端对齐"
                        abc = -4130
                    Case "跨列居中"
                        abc = 7
                    Case "分散对齐"
                        abc = -4117
                End Select

                If objSheet.Range(strpath1).HorizontalAlignment = abc Then
                    SubMitExcel = True
                Else
                End If

            Case "05"
                strSheet = Left(strAddess, InStr(strAddess, "!") - 1)
                Dim strpath1 As String = Mid(strAddess, InStr(strAddess, "!") + 1, Len(strAddess))
                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)
                objSheet = objbook.Worksheets(Val(strSheet))

                ' Same mapping for vertical alignment names, compared with the range's
                ' VerticalAlignment.
                abc = 0
                Select Case cValue
                    Case "靠上"
                        abc = -4160
                    Case "居中"
                        abc = -4108
                    Case "靠下"
                        abc = -4107
                    Case "两端对齐"
                        abc = -4130
                    Case "分散对齐"
                        abc = -4117
                End Select

                If objSheet.Range(strpath1).VerticalAlignment = abc Then
                    SubMitExcel = True
                Else
                End If

            Case "06"
                strSheet = Left(strAddess, InStr(strAddess, "!") - 1)
                Dim strpath1 As String = Mid(strAddess, InStr(strAddess, "!") + 1, Len(strAddess))
                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)
                objSheet = objbook.Worksheets(Val(strSheet))

                ' Maps chart type names to numeric chart type values; only the first chart object
                ' on the sheet is checked.
                abc = 0
                Select Case cValue
                    Case "簇状柱形图"
                        abc = 51
                    Case "堆积柱形图"
                        abc = 52
                    Case "饼图"
                        abc = 5
                End Select

                If objSheet.ChartObjects(1).Chart.ChartType = abc Then
                    SubMitExcel = True
                Else
                End If

            Case "07"
                strSheet = Left(strAddess, InStr(strAddess, "!") - 1)
                Dim strpath1 As String = Mid(strAddess, InStr(strAddess, "!") + 1, Len(strAddess))
                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)
                objSheet = objbook.Worksheets(Val(strSheet))

                ' The first chart's title text must equal cValue.
                If objSheet.ChartObjects(1).Chart.ChartTitle.Caption = cValue Then
                    SubMitExcel = True
                Else
                End If

            Case "08"
                strSheet = Left(strAddess, InStr(strAddess, "!") - 1)
                Dim strpath1 As String = Mid(strAddess, InStr(strAddess, "!") + 1, Len(strAddess))
                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)
                objSheet = objbook.Worksheets(Val(strSheet))

                Dim objTable As Excel.PivotTable
                objTable = objSheet.PivotTables(1)

                ' Only the first row field of the first pivot table on the sheet is compared.
                If objTable.RowFields(1).name = cValue Then
                    SubMitExcel = True
                Else
                End If

            Case "09"
                strSheet = Left(strAddess, InStr(strAddess, "!") - 1)
                Dim strpath1 As String = Mid(strAddess, InStr(strAddess, "!") + 1, Len(strAddess))

                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)
                objSheet = objbook.Worksheets(Val(strSheet))

                Dim objTable As Excel.PivotTable
                objTable = objSheet.PivotTables(1)

                ' Compares the first entry of PivotFields, which is not limited to row fields,
                ' with cValue.
                If objTable.PivotFields(1).Name = cValue Then
                    SubMitExcel = True
                Else
                End If

            Case "10"
                strSheet = Left(strAddess, InStr(strAddess, "!") - 1)
                Dim strpath1 As String = Mid(strAddess, InStr(strAddess, "!") + 1, Len(strAddess))
                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)
                objSheet = objbook.Worksheets(Val(strSheet))


                Dim strsaa As String
                ' Only the first two characters of the range are kept as the start cell, so
                ' "A1:C1" becomes "A1" and a start cell such as "B10" would be cut to "B1".
                ' MergeArea.Address returns an absolute address, so cValue must be written like
                ' "$A$1:$C$1".
                strsaa = Left(strpath1, 2)

                If objSheet.Range(strsaa).MergeArea.Address = cValue Then
                    SubMitExcel = True
                End If

            Case "11"
                strSheet = Left(strAddess, InStr(strAddess, "!") - 1)
                Dim strpath1 As String = Mid(strAddess, InStr(strAddess, "!") + 1, Len(strAddess))
                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)
                objSheet = objbook.Worksheets(Val(strSheet))

                ' Checks only the page setup's horizontal centering; cValue plays no part.
                If objSheet.PageSetup.CenterHorizontally = True Then
                    SubMitExcel = True
                Else
                End If

            Case "12"
                strSheet = Left(strAddess, InStr(strAddess, "!") - 1)
                Dim strpath1 As String = Mid(strAddess, InStr(strAddess, "!") + 1, Len(strAddess))
                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)
                objSheet = objbook.Worksheets(Val(strSheet))

                ' Orientation is compared as a number with Val(cValue).
                If CInt(objSheet.PageSetup.Orientation) = Val(cValue) Then
                    SubMitExcel = True
                Else
                End If

            Case "13"
                strSheet = Left(strAddess, InStr(strAddess, "!") - 1)
                Dim strpath1 As String = Mid(strAddess, InStr(strAddess, "!") + 1, Len(strAddess))
                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)
                objSheet = objbook.Worksheets(Val(strSheet))


                ' The expected value is cValue scaled by 28.333 and rounded, compared with the
                ' rounded left margin; "2" gives 56.666, which rounds to 57.
                If Math.Round(objSheet.PageSetup.LeftMargin, 0) = Math.Round(Val(cValue) * 28.333, 0) Then
                    SubMitExcel = True
                Else
                End If

            Case "14"
                strSheet = Left(strAddess, InStr(strAddess, "!") - 1)
                Dim strpath1 As String = Mid(strAddess, InStr(strAddess, "!") + 1, Len(strAddess))
                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)
                objSheet = objbook.Worksheets(Val(strSheet))

                ' Same rounded comparison for the header margin with factor 28.34; "1.5" gives
                ' 42.51, which rounds to 43.
                If Math.Round(objSheet.PageSetup.HeaderMargin, 0) = Math.Round(Val(cValue) * 28.34, 0) Then
                    SubMitExcel = True
                Else
                End If

            Case "15"
                strSheet = Left(strAddess, InStr(strAddess, "!") - 1)
                Dim strpath1 As String = Mid(strAddess, InStr(strAddess, "!") + 1, Len(strAddess))
                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)
                objSheet = objbook.Worksheets(Val(strSheet))

                ' Cases 15 and 16 compare the center header text and the print title rows with
                ' cValue as plain strings.
                If objSheet.PageSetup.CenterHeader = cValue Then
                    SubMitExcel = True
                Else
                End If

            Case "16"
                strSheet = Left(strAddess, InStr(strAddess, "!") - 1)
                Dim strpath1 As String = Mid(strAddess, InStr(strAddess, "!") + 1, Len(strAddess))
                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)
                objSheet = objbook.Worksheets(Val(strSheet))

                If objSheet.PageSetup.PrintTitleRows = cValue Then
                    SubMitExcel = True
                Else
                End If

            Case "17"
                strSheet = Left(strAddess, InStr(strAddess, "!") - 1)
                Dim strpath1 As String = Mid(strAddess, InStr(strAddess, "!") + 1, Len(strAddess))
                ' cValue is passed as the password argument of Open; a successful open gives True,
                ' while a wrong password raises an error that ends in err11 with False.
                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True, , cValue)

                SubMitExcel = True


            Case Else

        End Select

        ' Normal exit: the read-only workbook is closed and the Excel instance quit.
        objbook.Close()
        objExcel.Quit()
        Exit Function

err11:
        ' Resume Next stops a failure inside the handler from raising again; Quit is the only
        ' cleanup on this path.
        On Error Resume Next
        objExcel.Quit()

    End Function
    ''' <summary>
    ''' Runs one check on a macro-enabled workbook: most cases open strFileName in strPath
    ''' read-only, inspect its first worksheet, and quit Excel the same way SubMitExcel does. Cases
    ''' 04 and 05 also write into the sheet and run a macro addressed as "sheet1." plus cValue
    ''' through Application.Run, then read the result back from cells.
    ''' </summary>
    Private Function SubMitVBA(ByVal strFileName As String, ByVal strAddess As String, ByVal cValue As String, ByVal strType As String, ByVal strPath As String) As Boolean
        Dim objExcel As Excel.Application
        Dim objbook As Excel.Workbook
        Dim objSheet As Excel.Worksheet
        Dim strSheet As String = ""

        SubMitVBA = False

        On Error GoTo err11

        objExcel = New Excel.Application
        objSheet = New Excel.Worksheet

        Select Case strType

            Case "01"

                If My.Computer.FileSystem.FileExists(strPath & "\" & cValue) Then
                    SubMitVBA = True
                Else
                End If

            Case "02"
                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)

                ' Shapes(cValue) raises an error when no shape has that name, so a missing shape
                ' ends in err11 with False rather than in a failed comparison.
                If UCase(objbook.Sheets(1).shapes(cValue).Name) = cValue Then
                    SubMitVBA = True
                Else
                End If

            Case "03"

                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)
                objSheet = objbook.Worksheets(1)

                ' Reads the caption of a control named commandbutton1 on the first worksheet
                ' through late binding and compares it with strAddess, not cValue.
                If objSheet.commandbutton1.caption = strAddess Then
                    SubMitVBA = True
                Else
                End If

            Case "04"
                ' strAddess is "input,expected": input goes to A1, the macro runs, and the trimmed
                ' value of A2 must equal expected; "5,25" writes 5 and expects 25 back.
                strSheet = Left(strAddess, InStr(strAddess, ",") - 1)
                Dim strpath1 As String = Mid(strAddess, InStr(strAddess, ",") + 1, Len(strAddess))
                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)
                objSheet = objbook.Worksheets(1)

                objSheet.Range("a1").Value = strSheet

                objExcel.Run("sheet1." & cValue)

                If Trim(objSheet.Range("a2").Value) = strpath1 Then
                    SubMitVBA = True
                Else
                End If

            Case "05"
                objbook = objExcel.Workbooks.Open(strPath & "\" & strFileName, False, True)
                objSheet = objbook.Worksheets(1)

                ' Seeds A3:B11 with fixed test rows: three "1001" rows with 1 in column B, three
                ' "a" rows, two "1003" rows with 1, and a final "a"; after the macro runs, B12
                ' must hold 5.
                objSheet.Range("a3").Value = "1001"
                objSheet.Range("b3").Value = 1
                objSheet.Range("a4").Value = "1001"
                objSheet.Range("b4").Value = 1
                objSheet.Range("a5").Value = "1001"
                objSheet.Range("b5").Value = 1
                objSheet.Range("a6").Value = "a"
                objSheet.Range("a7").Value = "a"
                objSheet.Range("a8").Value = "a"
                objSheet.Range("a9").Value = "1003"
                objSheet.Range("b9").Value = 1
                objSheet.Range("a10").Value = "1003"
                objSheet.Range("b10").Value = 1
                objSheet.Range("a11").Value = "a"

                objExcel.Run("sheet1." & cValue)

                If objSheet.Range("b12").Value = 5 Then
                    SubMitVBA = True
                Else
                End If

            Case Else
        End Select

        ' Alerts are turned off before closing so Excel raises no prompt about the cells written
        ' by cases 04 and 05.
        objExcel.DisplayAlerts = False
        objbook.Close()
        objExcel.Quit()
        Exit Function

err11:
        On Error Resume Next
        ' Same on the error path, so Quit is not held up by a prompt.
        objExcel.DisplayAlerts = False
        objExcel.Quit()

    End Function


    ''' <summary>
    ''' Removes every space, not only leading and trailing ones, so " a b " becomes "ab"; tabs and
    ''' other whitespace stay.
    ''' </summary>
    Public Function MyTrim(ByVal str As String) As String
        Dim i%, tmp$

        tmp = ""
        For i = 1 To Len(str)
            If Mid(str, i, 1) <> " " Then tmp = tmp & Mid(str, i, 1)
        Next

        MyTrim = tmp
    End Function

    ''' <summary>
    ''' Strips every apostrophe and space; "'Sheet 1'!A1" becomes "Sheet1!A1". Case 03 of
    ''' SubMitExcel applies it to both sides of its formula comparison.
    ''' </summary>
    Private Function TrimDYH(ByVal strOld As String) As String
        Dim i As Integer
        Dim strNew As String

        i = 0
        strNew = ""

        For i = 1 To Len(strOld)
            If Mid(strOld, i, 1) <> "'" And Mid(strOld, i, 1) <> " " Then
                strNew = strNew & Mid(strOld, i, 1)
            End If
        Next

        TrimDYH = strNew
    End Function


End Module
