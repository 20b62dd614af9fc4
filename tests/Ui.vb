Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' Drives the program's own forms: its default instances, message boxes closed by a timer that
''' records their text, and the server and local databases read back for the asserts.
''' </summary>
Friend Module Ui
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Errors As New List(Of Exception)
    ''' <summary>
    ''' Answers for Yes/No boxes and dialogs, taken in turn; Yes, or Cancel for a dialog, when none
    ''' is left.
    ''' </summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Private WithEvents BoxTimer As New Timer With {.Interval = 50, .Enabled = True}

    Public ReadOnly Property Forms As 实验作业提交Client.My.MyProject.MyForms
        Get
            Return 实验作业提交Client.My.MyProject.Forms
        End Get
    End Property

    Private Sub BoxTimer_Tick(sender As Object, e As EventArgs) Handles BoxTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Select Case f.GetType().Name
                Case "MessageBoxForm"
                    Messages.Add(CStr(Field(f, "msgbox_text")))
                    Dim buttons As MessageBoxButtons = CType(Field(f, "msgbox_buttons"), MessageBoxButtons)
                    If buttons = MessageBoxButtons.YesNo Then
                        f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.Yes)
                    Else
                        f.DialogResult = DialogResult.OK
                    End If
                Case "DialogForm"
                    f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.Cancel)
            End Select
        Next
    End Sub

    Private Function Field(target As Object, name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    ''' <summary>A mouse click on a control that has no PerformClick, such as a label.</summary>
    Public Sub Click(target As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
        Pump(50)
    End Sub

    Public Sub Pump(Optional milliseconds As Integer = 200)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < until
    End Sub

    Public Sub PumpUntil(condition As Func(Of Boolean), Optional seconds As Integer = 10)
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > until
            Pump(20)
        Loop
    End Sub

    Public Function LastMessage() As String
        Pump(100)
        Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
    End Function

    ''' <summary>Closes every open form, so that the next test starts from the login window.</summary>
    Public Sub Reset()
        Pump(100)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            If Not f.IsDisposed Then f.Close()
        Next
        Pump(100)
        Messages.Clear()
        Answers.Clear()
    End Sub

    ''' <summary>Logs in from the login window as a user would, typing the captcha shown.</summary>
    Public Sub Login(xh As String, Optional password As String = "123456")
        Dim f As Frm登录 = Forms.Frm登录
        f.Show()
        Pump()
        f.CmbCourse.SelectedIndex = 0
        f.TxtUserName.Text = xh
        f.TxtPassword.Text = password
        f.TxtChkCode.Text = f.LblChkCode.Text
        f.ButOK.PerformClick()
        Pump()
    End Sub

    Private Const Server As String = "server=mysql-host.example;port=5782;database=computerks1;uid=exam_user;pwd=<DB_PASSWORD>"

    Public Sub Sql(text As String, ParamArray values() As Object)
        Scalar(text, values)
    End Sub

    Public Function Scalar(text As String, ParamArray values() As Object) As Object
        Using cn As New MySqlConnection(Server), cmd As New MySqlCommand(text, cn)
            cn.Open()
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Runs SQL on the local examc.dat beside the program.</summary>
    Public Function Local(text As String) As Object
        Using cn As New SqliteConnection("Data Source=" & IO.Path.Combine(Application.StartupPath, "examc.dat")), cmd As New SqliteCommand(text, cn)
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>The text of the last message that the SMTP sink printed (setup.sh).</summary>
    Public Function LastMailBody() As String
        Dim log As String = IO.File.ReadAllText("/tmp/exam-smtp.log")
        Dim message As String = log.Substring(log.LastIndexOf("---------- MESSAGE FOLLOWS"))
        Dim body As String = message.Substring(message.IndexOf(vbLf & vbLf) + 2)
        body = body.Substring(0, body.IndexOf("------------ END MESSAGE")).Replace(vbLf, "").Trim()
        Return Text.Encoding.UTF8.GetString(Convert.FromBase64String(body))
    End Function

    Public Sub Check(condition As Boolean, what As String)
        If Not condition Then Throw New AssertException(what)
    End Sub

    Public Sub Equal(expected As Object, actual As Object, Optional what As String = "")
        If Not Object.Equals(CStr(expected), CStr(actual)) Then
            Throw New AssertException(what & " expected <" & CStr(expected) & "> but was <" & CStr(actual) & ">")
        End If
    End Sub

    Public Sub Contains(part As String, text As String, Optional what As String = "")
        If text Is Nothing OrElse Not text.Contains(part) Then
            Throw New AssertException(what & " expected to contain <" & part & "> in <" & text & ">")
        End If
    End Sub
End Module
