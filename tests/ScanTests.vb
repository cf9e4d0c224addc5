Imports NUnit.Framework

' Start Scan and Stop Scan, on this machine's own loopback addresses only.
<TestFixture>
Public Class ScanTests

    ' Types 127.0.0.first to 127.0.0.last into the boxes.
    Public Shared Sub EnterRange(ByVal w As Form1, ByVal first As String, ByVal last As String)
        w.TextBox1.Text = "127"
        w.TextBox2.Text = "0"
        w.TextBox3.Text = "0"
        w.TextBox6.Text = "0"
        w.TextBox4.Text = first
        w.TextBox5.Text = last
    End Sub

    Public Shared Function Rows(ByVal run As ProgramRun) As String()
        Dim found As String() = Nothing
        ' Runs on the window thread and joins each row's sub-items with tabs, the same layout that
        ' scanHost returns.
        run.Do(Sub() found = run.Window.ListView1.Items.Cast(Of ListViewItem).Select(Function(row) String.Join(vbTab, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(field) field.Text))).ToArray())
        Return found
    End Function

    <Test>
    Public Sub StartScanGivesEachAddressARowWithThisMachinesInventory()
        Dim run As New ProgramRun
        Try
            run.Start()
            Dim w As Form1 = run.WaitForWindow()
            run.Do(Sub()
                       EnterRange(w, "1", "3")
                       w.Button1.PerformClick()
                   End Sub)
            Assert.AreEqual("Scan Started...", w.lblStatus.Text)
            Assert.IsTrue(ProgramRun.WaitFor(Function() run.Messages().Contains("Scan Complete")), "the scan did not complete")

            ' MemTotal is in kB; times 1024 it matches the stub's bytes, so 8000000 kB gives
            ' 8192000000 bytes, which SetBytes turns into "7.63 GB".
            Dim memTotal As String = IO.File.ReadAllLines("/proc/meminfo").First(Function(line) line.StartsWith("MemTotal:")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)(1)
            Dim found As String() = Rows(run)
            Assert.AreEqual(3, found.Length)
            For i As Integer = 0 To 2
                Dim fields As String() = found(i).Split(vbTab)
                ' Address, reply status, machine name and RAM come first, in scanHost's field
                ' order.
                Assert.AreEqual({"127.0.0." & (i + 1), "REPLY", Environment.MachineName, New HostScanner().SetBytes(CDbl(memTotal) * 1024)}, fields.Take(4).ToArray())
                ' The disk size comes from /sys/block times 512, so the test expects at least
                ' megabytes.
                StringAssert.IsMatch("^\d+\.\d\d (GB|MB)$", fields(4))
                ' trimdomain drops the domain part before the backslash and upper-cases the rest.
                Assert.AreEqual(Environment.UserName.ToUpper(), fields(5))
                ' SetCPU turns 3 digits into Mhz and 4 into Ghz, so 2394 gives "2.394 Ghz".
                StringAssert.IsMatch("^(\d\.\d{3} Ghz|\d{3} Mhz)$", fields(6))
                ' A WMI error message would be appended to the serial and bring spaces, so this
                ' also shows that no query failed.
                StringAssert.IsMatch("^\S+$", fields(7))
            Next
        Finally
            run.Finish()
        End Try
    End Sub

    ' 0.0.0.0, typed as plain zeros, is an address that ping refuses to send to.
    <Test>
    Public Sub AnAddressThatPingCannotReachGetsNoReply()
        Dim run As New ProgramRun
        Try
            run.Start()
            Dim w As Form1 = run.WaitForWindow()
            run.Do(Sub()
                       EnterRange(w, "0", "0")
                       ' Set after EnterRange, so the range becomes the single address 0.0.0.0.
                       w.TextBox1.Text = "0"
                       w.Button1.PerformClick()
                   End Sub)
            Assert.IsTrue(ProgramRun.WaitFor(Function() run.Messages().Contains("Scan Complete")), "the scan did not complete")
            ' With no reply every inventory field stays empty: SetBytes fails on "" and returns
            ' nothing, and trimdomain and SetCPU keep "", so seven tabs separate eight fields.
            Assert.AreEqual({"0.0.0.0" & vbTab & "NO REPLY" & New String(vbTab(0), 6)}, Rows(run))
        Finally
            run.Finish()
        End Try
    End Sub

    <Test>
    Public Sub StartScanWithAnEmptyBoxDoesNothing()
        Dim run As New ProgramRun
        Try
            run.Start()
            Dim w As Form1 = run.WaitForWindow()
            run.Do(Sub()
                       EnterRange(w, "1", "3")
                       ' Clearing one box should stop Start from doing anything; the status text,
                       ' the disabled Stop button and the unset thread field below show that.
                       w.TextBox6.Text = ""
                       w.Button1.PerformClick()
                   End Sub)
            Assert.AreEqual("Status...", w.lblStatus.Text)
            Assert.IsFalse(w.Button2.Enabled)
            Assert.IsNull(run.ScanThread())
        Finally
            run.Finish()
        End Try
    End Sub

    ' Start and Save are refused while the scan runs. The scan thread is held meanwhile, so that it cannot
    ' end and show its own message box while a refusal's box is open: Mono mixes up two modal boxes on two threads.
    <Test>
    Public Sub WhileAScanRunsStartAndSaveWaitAndStopEndsIt()
        Dim run As New ProgramRun
        Try
            run.Start()
            Dim w As Form1 = run.WaitForWindow()
            run.Do(Sub()
                       EnterRange(w, "1", "11")
                       w.Button1.PerformClick()
                       ' While the thread is suspended it cannot finish and raise "Scan Complete",
                       ' so each refusal's box stays the only one open.
                       run.ScanThread().Suspend()
                       w.Button1.PerformClick()
                       w.SaveToolStripMenuItem.PerformClick()
                       ' Resumed before Stop, so the stop ends a running thread rather than a
                       ' suspended one.
                       run.ScanThread().Resume()
                       w.Button2.PerformClick()
                   End Sub)
            ' Skip(1) passes over the trial message; Start's refusal comes first, then Save's.
            Assert.AreEqual({"Please Wait Until The Scan Is Complete, or stop the scan", "Please Wait Until The Scan Has Completed, Or Stop The Scan"}, run.Messages().Skip(1).ToArray())
            Assert.AreEqual("Scan Aborted...", w.lblStatus.Text)
            Assert.IsFalse(w.Button2.Enabled)
            Assert.IsTrue(run.ScanThread().Join(5000), "the scan thread still runs")
            ' Fewer than eleven rows shows that the stop came before every address was scanned.
            Assert.Less(Rows(run).Length, 11)
            Assert.IsFalse(run.Messages().Contains("Scan Complete"))
        Finally
            run.Finish()
        End Try
    End Sub

End Class
