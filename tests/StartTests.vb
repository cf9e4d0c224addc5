Imports NUnit.Framework

' The start, behind the trial check.
<TestFixture>
Public Class StartTests

    <Test>
    Public Sub FirstStartWritesTheTrialAndALaterStartReadsIt()
        Dim first As New ProgramRun
        ' The later run gets the first run's home, so it starts with the trial files the first one
        ' left there.
        Dim later As New ProgramRun(first.Home)
        ' The date is formatted by Date's ToString in the current culture, 20 days after today.
        Dim expected As String = "DEMO PERIOD: You have until the " & Date.Today.AddDays(20) & " remaining on this demo"
        Try
            first.Start()
            Dim window As Form1 = first.WaitForWindow()
            Assert.IsNotNull(window, "the main window never showed")
            Assert.AreEqual(window.DemoName, window.Text)
            Assert.AreEqual({expected}, first.Messages())
            ' Both files land in the home, because RunProgram points XDG_DATA_HOME there.
            Assert.IsTrue(IO.File.Exists(IO.Path.Combine(first.Home, "NDFFS.DAT")) AndAlso IO.File.Exists(IO.Path.Combine(first.Home, "spdlfa.ccr")))
            ' Closing the main window is expected to end the program, which sets the run's done
            ' event.
            first.Do(Sub() window.Close())
            Assert.IsTrue(first.Ended(), "closing the window did not end the program")

            later.Start()
            Assert.IsNotNull(later.WaitForWindow(), "the main window never showed on the later start")
            Assert.AreEqual({expected}, later.Messages())
        Finally
            first.Finish()
            later.Finish()
        End Try
    End Sub

    ''' <summary>
    ''' Three trials: a date past the period, only one of the two files present, and text that is
    ''' not Base64, on which Decrypt throws.
    ''' </summary>
    <TestCase("expired", "Not within demo period, Please buy the full version")>
    <TestCase("one file", "app broken")>
    <TestCase("not a cipher text", "tampered with")>
    Public Sub ATrialThatDoesNotHoldEndsTheProgram(ByVal trial As String, ByVal message As String)
        Dim run As New ProgramRun
        Dim content As String = trial
        ' Today minus 21 days lies one day past a 20-day period, encrypted with RijndaelSimple so
        ' that it decrypts without error.
        If trial = "expired" Then content = New RijndaelSimple().Encrypt(CStr(Date.Today.AddDays(-21)), "hello1", "hello1", "SHA1", 2, "73FModFP01!@#fhX", 256)
        IO.File.WriteAllText(IO.Path.Combine(run.Home, "NDFFS.DAT"), content)
        ' Both files get the same content, except in the one-file case, where spdlfa.ccr is left
        ' out.
        If trial <> "one file" Then IO.File.WriteAllText(IO.Path.Combine(run.Home, "spdlfa.ccr"), content)
        Try
            run.Start()
            Assert.IsTrue(run.Ended(), "the program did not end")
            ' The program should end before showing its main window, so the first box it shows is
            ' the refusal itself.
            Assert.AreEqual(message, run.Messages()(0))
        Finally
            run.Finish()
        End Try
    End Sub

End Class
