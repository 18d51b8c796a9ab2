Imports System.Configuration
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

' Starts the StressSite stand-in, built beside the tests, for as long as the tests run.
Public Class StressSiteFixture
    Implements IDisposable
    ''' <summary>
    ''' The site process starts while the field is initialised, before the constructor body runs, so
    ''' the polling loop below is waiting on a process that is already launching.
    ''' </summary>
    Private ReadOnly site As Process = Process.Start("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "StressSite.exe"))

    Public Sub New()
        ' Tries up to 50 TCP connects to port 8080, 200 ms apart, for roughly 10 seconds in all;
        ' if none succeeds, the constructor still returns and the tests run with no site
        ' listening.
        For attempt As Integer = 1 To 50
            Try
                Using client As New Net.Sockets.TcpClient("localhost", 8080)
                End Using
                Exit For
            Catch
                Thread.Sleep(200)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The site loops forever on GetContext, so it ends only when this kill runs.
        site.Kill()
    End Sub
End Class

Public Class CallStressTests
    Implements IClassFixture(Of StressSiteFixture)

    ' Clicks Call Stress, then Calc Time until every call has ended, and returns what Calc Time shows.
    Private Shared Function Run(calls As String, wait As String, async As Boolean) As String
        Using form As New CallStress
            form.Show()
            form.Controls("txtCalls").Text = calls
            ' Passing Nothing as wait leaves the list with no selected item.
            CType(form.Controls("lstWaitTime"), ListBox).SelectedItem = wait
            CType(form.Controls("rdbAsync"), RadioButton).Checked = async
            CType(form.Controls("rdbSynchronous"), RadioButton).Checked = Not async
            CType(form.Controls("btnCallStress"), Button).PerformClick()
            ' Gives the calls 20 seconds to finish. The trailing comma in the prefix check stops
            ' "3" from matching "Calls completed: 30,". If time runs out, the label text is
            ' returned as it stands and the caller's asserts report it.
            Dim finish As DateTime = Now.AddSeconds(20)
            Do
                Thread.Sleep(200)
                CType(form.Controls("btnCalc"), Button).PerformClick()
            Loop Until form.Controls("lbWaitingTime").Text.StartsWith("Calls completed: " & calls & ",") OrElse Now > finish
            Return form.Controls("lbWaitingTime").Text
        End Using
    End Function

    Private Shared Function TimeShown(text As String) As TimeSpan
        ' Takes the text between "Time: " and the next comma; if there is no match, the empty
        ' group makes TimeSpan.Parse throw.
        Return TimeSpan.Parse(Regex.Match(text, "Time: ([^,]+),").Groups(1).Value)
    End Function

    <Fact>
    Public Sub StartOpensTheProgramAndKeepsItRunning()
        Dim program As Process = Process.Start("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CallStressPage.exe"))
        ' After 4 seconds the program must still be running; it is killed only if alive, because
        ' Kill on an exited process throws.
        Thread.Sleep(4000)
        Dim running As Boolean = Not program.HasExited
        If running Then program.Kill()
        Assert.True(running)
    End Sub

    <Fact>
    Public Sub CallStressThenCalcTimeCountsCallsOnBothPages()
        For Each async As Boolean In {False, True}
            Dim shown As String = Run("3", "1", async)
            Assert.StartsWith("Calls completed: 3,", shown)
            Assert.EndsWith(", Errors: 0", shown)
            ' Each call waits 1 second on the site, so the time shown is at least that.
            Assert.True(TimeShown(shown) >= TimeSpan.FromSeconds(1), shown)
        Next
    End Sub

    <Fact>
    Public Sub NoWaitTimeSelectedFallsBackToOne()
        Dim shown As String = Run("2", Nothing, True)
        Assert.StartsWith("Calls completed: 2,", shown)
        Assert.EndsWith(", Errors: 0", shown)
        Assert.True(TimeShown(shown) >= TimeSpan.FromSeconds(1), shown)
    End Sub

    <Fact>
    Public Sub CallStressRefusesCallsThatAreNotAWholeNumberOfZeroOrMore()
        Using form As New CallStress
            form.Show()
            For Each calls As String In {"abc", "", "-3"}
                form.Controls("txtCalls").Text = calls
                CType(form.Controls("btnCallStress"), Button).PerformClick()
                Assert.Equal("Calls must be a whole number, 0 or more.", form.Controls("lbWaitingTime").Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ServerThatDoesNotAnswerCountsEveryCallAsError()
        ' Reaches the program's shared default settings instance through reflection, so changing
        ' ServiceServer here affects the form that Run creates.
        Dim settings As ApplicationSettingsBase = CType(GetType(CallStress).Assembly.GetType("CallStressPage.My.MySettings").GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)
        ' Nothing listens on port 1, so each call fails and counts as an error without adding
        ' time.
        settings("ServiceServer") = "localhost:1"
        Try
            Dim shown As String = Run("2", "1", False)
            Assert.StartsWith("Calls completed: 2,", shown)
            Assert.EndsWith(", Errors: 2", shown)
            Assert.Equal(TimeSpan.Zero, TimeShown(shown))
        Finally
            ' Restored in Finally because the settings instance is shared with the other tests
            ' that run in this process.
            settings("ServiceServer") = "localhost:8080"
        End Try
    End Sub
End Class
