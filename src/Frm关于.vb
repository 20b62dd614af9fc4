' An MDI child of FrmMain that shows program info and compares the running version with the
' highest version stored in t_version for app '0'. When a newer one exists, it lets the user save
' that version's stored file to a chosen folder. Both queries go through the shared connection
' CnDb. FrmMain.GB1 is hidden while the form is open and shown again when the form is disposed.
Option Compare Text
Imports System.IO
Imports MySql.Data.MySqlClient

Public NotInheritable Class Frm关于
    Private Sub Frm关于_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' GB1 is hidden in Load, so restoring it here makes it reappear however the form ends.
        FrmMain.GB1.Visible = True
    End Sub

    Private Sub Frm关于_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = FrmMain
        TxtAbout.Text = "计算机实验管理系统" & vbCrLf & vbCrLf
        FrmMain.GB1.Visible = False

        Dim Dad As New MySqlDataAdapter
        Dim Dt As New DataTable
        Dim cmd As New MySqlCommand
        cmd.Connection = CnDb
        cmd.CommandText = "select max(ver) as ver from t_version where app='0'"
        Dad.SelectCommand = cmd
        Dad.Fill(Dt)

        '版本判断
        LblVerOld.Text = "当前版本号:" & Application.ProductVersion
        ' Places the new-version label 20 pixels past the old label's right edge, e.g. Left 10 and
        ' Width 150 give 180.
        LblVerNew.Left = LblVerOld.Left + LblVerOld.Width + 20
        ' An aggregate query always returns one row, so Rows(0) exists. With no versions the value
        ' is DBNull, shown as empty, and the link stays hidden. Versions compare by numeric parts.
        LblVerNew.Text = "最新版本号:" & Dt.Rows(0).Item("ver").ToString
        If Dt.Rows(0).Item("ver").ToString <> "" AndAlso New Version(Application.ProductVersion) < New Version(Dt.Rows(0).Item("ver").ToString) Then
            LblLink.Visible = True
        End If

        Dt.Dispose()
        Dad.Dispose()
    End Sub

    Private Sub LblLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblLink.Click
        ' Any failure below, such as a database error, a bad cast or a file write error, jumps to
        ' Err0.
        On Error GoTo Err0

        Dim Dad As New MySqlDataAdapter
        Dim Cmd As New MySqlCommand
        Dim Dt As New DataTable
        Cmd.Connection = CnDb
        Dad.SelectCommand = Cmd
        Dim Ver As String
        Dim FileName As String
        If FBD.ShowDialog() <> DialogResult.OK Then Exit Sub
        FileName = FBD.SelectedPath
        '查询最新版本
        Cmd.CommandText = "select max(ver) as ver from t_version where app='0'"
        Dad.Fill(Dt)
        ' If the table has no version for app '0', the value is DBNull and this assignment raises
        ' an error, which is reported via Err0.
        Ver = Dt.Rows(0).Item("ver")
        ' Empties the rows so the next Fill returns only the download row for that version.
        Dt.Clear()
        '下载文件
        Cmd.CommandText = "select * from t_version where ver=@ver and app='0'"
        Cmd.Parameters.AddWithValue("@ver", Ver)
        Dad.Fill(Dt)
        If Dt.Rows.Count < 1 Then
            MsgBox("无数据")
            Exit Sub
        End If
        Dim Buf() As Byte
        ' The data column holds the whole update file, which is written out in one call.
        Buf = CType(Dt.Rows(0).Item("data"), Byte())
        ' An existing file is replaced only after the user answers Yes; answering No leaves it
        ' untouched.
        If My.Computer.FileSystem.FileExists(FileName & "\" & Dt.Rows(0).Item("filename")) Then
            If MsgBox("文件" & Dt.Rows(0).Item("filename") & "存在，是否覆盖？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim FStream = New FileStream(FileName & "\" & Dt.Rows(0).Item("filename"), FileMode.Create, FileAccess.Write)
                FStream.Write(Buf, 0, Buf.Length)
                FStream.Close()
                FStream = Nothing
                MsgBox("更新文件已下载！" & vbCrLf & Dt.Rows(0).Item("display"))
                TxtAbout.Text = "更新文件已下载到：" & FileName & "\" & Dt.Rows(0).Item("filename").ToString & vbCrLf & Dt.Rows(0).Item("display").ToString
            End If
        Else
            Dim FStream = New FileStream(FileName & "\" & Dt.Rows(0).Item("filename").ToString, FileMode.Create, FileAccess.Write)
            FStream.Write(Buf, 0, Buf.Length)
            FStream.Close()
            FStream = Nothing
            MsgBox("更新文件已下载！" & vbCrLf & Dt.Rows(0).Item("display"))
            TxtAbout.Text = "更新文件已下载到：" & FileName & "\" & Dt.Rows(0).Item("filename").ToString & vbCrLf & Dt.Rows(0).Item("display").ToString
        End If

        Dt.Clear()
        Dad.Dispose()
        Exit Sub
Err0:
        MsgBox(Err.Description)
    End Sub

    Private Sub ButReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButReturn.Click
        ' Closing this non-modal child disposes it, which fires the Disposed handler above.
        Me.Close()
    End Sub
End Class
