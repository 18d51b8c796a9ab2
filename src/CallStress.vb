Imports System.Net
Public Class CallStress
    ''' <summary>
    ''' Counts calls that have finished, failed or not; worker threads update it with Interlocked,
    ''' and it is reset per run.
    ''' </summary>
    Dim intDone As Integer
    Dim strPageName As String
    Dim StartTime As DateTime
    Dim EndTime As DateTime
    Dim intError As Integer
    Dim Pause As String
    Dim ServiceServer As String = My.Settings.ServiceServer

    Private Sub btnCallStress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCallStress.Click
        Dim TotalCall As Integer
        ' A non-numeric or negative count stops the run; zero starts no threads.
        If Not Integer.TryParse(txtCalls.Text, TotalCall) OrElse TotalCall < 0 Then
            lbWaitingTime.Text = "Calls must be a whole number, 0 or more."
            Exit Sub
        End If
        ' A VB array bound is the upper index, so this holds TotalCall + 1 slots; slot 0 stays
        ' unused because the loop starts at 1.
        Dim TestThread(TotalCall) As Threading.Thread
        btnCalc.Visible = False
        lbWaitingTime.Text = ""
        intDone = 0
        intError = 0
        StartTime = Now
        EndTime = StartTime
        If rdbAsync.Checked Then
            strPageName = "AsyncPage.aspx"
        End If
        If rdbAsync.Checked = False Then
            strPageName = "SyncPage.aspx"
        End If

        ' An empty selection falls back to "1", which every thread sends as the WaitTime query
        ' value.
        Pause = lstWaitTime.Text
        If Pause = "" Then
            Pause = "1"
        End If
        For intCpt As Integer = 1 To TotalCall
            TestThread(intCpt) = New Threading.Thread(AddressOf CallPage)
            TestThread(intCpt).Start()
        Next
        ' The button shows once all threads are started, not finished, so an early click reports
        ' partial counts.
        btnCalc.Visible = True

    End Sub
    Sub CallPage()
        Try
            Dim myRequest As HttpWebRequest
            myRequest = WebRequest.Create("http://" & ServiceServer & "/StressSite/" & strPageName & "?WaitTime=" & Pause)
            myRequest.GetResponse().Close()
            ' Only successful calls set EndTime, so the reported time ends at the latest success, or is zero with none.
            EndTime = Now
        Catch
            ' Any exception, including a timeout or error status, counts as one error.
            Threading.Interlocked.Increment(intError)
        Finally
            Threading.Interlocked.Increment(intDone)
        End Try

    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        lbWaitingTime.Text = "Calls completed: " & intDone.ToString & ", Time: " & (EndTime - StartTime).ToString & ", Errors: " & intError.ToString
    End Sub
End Class
