Public Class frmMain
    ''' <summary>
    ''' cmds(0) is the program's own path, so cmds(1) is the copy source and cmds(2) the
    ''' destination.
    ''' </summary>
    Dim cmds() As String = Environment.GetCommandLineArgs()

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click

        On Error GoTo Err
        ' Missing arguments raise an index error here and jump to Err, the same as a failed copy.
        FileSystem.FileCopy(cmds(1), cmds(2))
        MsgBox("終了しました")
        Me.Close()
        Exit Sub
Err:
        ' Each argument is shown only if it was passed, and the form stays open after an error.
        If cmds.Length > 1 Then MsgBox(cmds(1))
        If cmds.Length > 2 Then MsgBox(cmds(2))
        MsgBox("エラーがありました")


    End Sub

    Private Sub cmdEnd_Click(sender As Object, e As EventArgs) Handles cmdEnd.Click
        Me.Close()

    End Sub
End Class
