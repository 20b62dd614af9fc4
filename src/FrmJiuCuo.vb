' Joins the labels of the checked boxes with the typed note, saves that text as the jiucuo value
' of row TestID in the table picked by TestType, sets jiucuostate to '1', then closes the form.
Option Compare Text
Imports MySql.Data.MySqlClient
Public Class FrmJiuCuo

    Private Sub FrmJiuCuo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TxtJiuCuo_TextChanged(sender As Object, e As EventArgs) Handles TxtJiuCuo.TextChanged

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cmd As New MySqlCommand
        cmd.Connection = CnDb
        ' With Chk1 and Chk3 checked and note N, txt becomes "Chk1,Chk3," then a line break and N;
        ' a checked Chk4 adds a second line break instead of a comma.
        Dim txt As String = ""
        If Chk1.Checked = True Then
            txt = txt & Chk1.Text & ","
        End If
        If Chk2.Checked = True Then
            txt = txt & Chk2.Text & ","
        End If
        If Chk3.Checked = True Then
            txt = txt & Chk3.Text & ","
        End If
        If Chk4.Checked = True Then
            txt = txt & Chk4.Text & vbCrLf
        End If
        txt = txt & vbCrLf & TxtJiuCuo.Text
        Select Case TestType
            Case ("选择")
                cmd.CommandText = "update t_choice set jiucuo=@jiucuo,jiucuostate='1' where id=@id"
            Case ("填空")
                cmd.CommandText = "update t_fill set jiucuo=@jiucuo,jiucuostate='1' where id=@id"
        End Select
        ' The text and id go in as parameters, not spliced into the SQL.
        cmd.Parameters.AddWithValue("@jiucuo", txt)
        cmd.Parameters.AddWithValue("@id", TestID)
        cmd.ExecuteNonQuery()
        Me.Close()
    End Sub
End Class
