Imports NUnit.Framework

' File > Save, Help > About, File > Exit.
<TestFixture>
Public Class MenuTests

    <Test>
    Public Sub SaveWritesTheResultsAsCsv()
        Dim run As New ProgramRun
        ' The file lies in the run's own home, which Finish deletes with everything else the test
        ' wrote there.
        Dim csv As String = IO.Path.Combine(run.Home, "scan.csv")
        Try
            run.Start()
            Dim w As Form1 = run.WaitForWindow()
            ' Set before the click, so the timer in ProgramRun types this name into the save
            ' dialog when it appears.
            run.SaveAs = csv
            run.Do(Sub()
                       ScanTests.EnterRange(w, "1", "2")
                       w.Button1.PerformClick()
                   End Sub)
            Assert.IsTrue(ProgramRun.WaitFor(Function() run.Messages().Contains("Scan Complete")), "the scan did not complete")
            run.Do(Sub() w.SaveToolStripMenuItem.PerformClick())
            ' The saved file should be this header followed by each list row, with its tabs turned
            ' into commas.
            Dim expected As String() = {"IP Address,Host Status,Host Name,System RAM,HD Size,User ID,CPU,Serial No."}
            Assert.AreEqual(expected.Concat(ScanTests.Rows(run).Select(Function(row) row.Replace(vbTab, ","))).ToArray(), IO.File.ReadAllLines(csv))

            ' This folder does not exist, so the save must fail; Last takes the newest box, which
            ' should carry the error text.
            run.SaveAs = IO.Path.Combine(run.Home, "missing", "scan.csv")
            run.Do(Sub() w.SaveToolStripMenuItem.PerformClick())
            StringAssert.StartsWith("Could not save the file due to the following error:", run.Messages().Last())
        Finally
            run.Finish()
        End Try
    End Sub

    <Test>
    Public Sub AboutOpensTheAboutWindow()
        Dim run As New ProgramRun
        Try
            run.Start()
            Dim w As Form1 = run.WaitForWindow()
            Dim opened As Boolean
            run.Do(Sub()
                       w.AboutToolStripMenuItem.PerformClick()
                       ' Checked inside the same Invoke, on the window thread, right after the
                       ' click; an About form that exists but is hidden does not count.
                       opened = Application.OpenForms.OfType(Of About)().Any(Function(about) about.Visible)
                   End Sub)
            Assert.IsTrue(opened)
        Finally
            run.Finish()
        End Try
    End Sub

    <Test>
    Public Sub ExitStopsTheScanAndEndsTheProgram()
        Dim run As New ProgramRun
        Try
            run.Start()
            Dim w As Form1 = run.WaitForWindow()
            run.Do(Sub()
                       ' All three steps go in one Invoke, so Exit comes while the scan of eleven
                       ' addresses is still running.
                       ScanTests.EnterRange(w, "1", "11")
                       w.Button1.PerformClick()
                       w.ExitToolStripMenuItem.PerformClick()
                   End Sub)
            Assert.IsTrue(run.Ended(), "the program did not end")
            ' Join waits up to five seconds; a thread left running after the program ends fails
            ' here.
            Assert.IsTrue(run.ScanThread().Join(5000), "the scan thread still runs")
        Finally
            run.Finish()
        End Try
    End Sub

End Class
