''' <summary>
''' A waiting window whose label shows the text a caller puts in _Opis before the window is
''' activated; loading it starts a background worker that only sleeps for about five seconds.
''' Closing or hiding the window resets _Opis to the default text and asks the worker to cancel, so
''' the next showing starts with the default. The module keeps one shared instance.
''' </summary>
Public Class JK_Wait

    Public _Opis As String = ""

    '-------------------
    Private Sub JK_Wait_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Empty or blank text leaves the label as it is.
        If _Opis.Trim <> "" Then
            Label1.Text = _Opis
            Label1.Refresh()
        End If
    End Sub
    '-------------------
    Private Sub JK_Wait_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        _Opis = "Proszę czekać ..."
        Try
            ' CancelAsync throws when the worker does not support cancellation; the empty Catch
            ' ignores that.
            BackgroundWorker1.CancelAsync()
        Catch ex As Exception

        End Try
    End Sub
    '------------------------
    Private Sub JK_Wait_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' RunWorkerAsync throws if the worker is still busy.
        BackgroundWorker1.RunWorkerAsync()
        Me.TopLevel = True
        Me.Refresh()

    End Sub
    '-------------------------
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' Five one-second sleeps, about five seconds in all.
        For m As Integer = 1 To 5
            System.Threading.Thread.Sleep(1000) '1000=1sekunda
        Next


    End Sub
    '-------------------------
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As _
        System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged

        Application.DoEvents()
    End Sub
    '-------------------------
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

    End Sub
    '-------------------
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub
    '--------------
    Private Sub JK_Wait_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub
    '----------------------
    Private Sub JK_Wait_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

        If Me.Visible = False Then
            _Opis = "Proszę czekać ..."
            Try
                BackgroundWorker1.CancelAsync()
            Catch ex As Exception

            End Try
        End If

    End Sub

End Class


Public Module JK_Wait_Module

    Public _JK_Wait As New JK_Wait

End Module
