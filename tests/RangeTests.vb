Imports NUnit.Framework

' Entering the range.
<TestFixture>
Public Class RangeTests

    <Test>
    Public Sub TheBoxesRefuseWhatIsNoOctetAndKeepTheDemoLimits()
        Dim run As New ProgramRun
        Try
            run.Start()
            Dim w As Form1 = run.WaitForWindow()
            Dim typed As String() = Nothing
            run.Do(Sub()
                       w.TextBox1.Text = "x1"
                       w.TextBox2.Text = "300"
                       w.TextBox3.Text = "7"
                       w.TextBox4.Text = "1"
                       w.TextBox5.Text = "20"
                       w.TextBox6.Text = "9"
                       ' Each box is read right after typing, before the first two are
                       ' overwritten; the test expects "x1" and "300" cleared, 20 lowered to 11
                       ' and 9 to 7.
                       typed = {w.TextBox1.Text, w.TextBox2.Text, w.TextBox5.Text, w.TextBox6.Text}
                       ' Valid octets are typed again so the address labels can be checked.
                       w.TextBox1.Text = "10"
                       w.TextBox2.Text = "20"
                   End Sub)
            Assert.AreEqual({"", "", "11", "7"}, typed)
            Assert.AreEqual({"10", "20"}, {w.lbl1st.Text, w.lbl2nd.Text})
            ' Skip(1) passes over the trial message shown at start; one box is expected for each
            ' refused entry, in typing order.
            Assert.AreEqual({"Please Enter a Number", "Please Enter a Number Less than 255", w.demoMSG, w.demoMSG}, run.Messages().Skip(1).ToArray())
        Finally
            run.Finish()
        End Try
    End Sub

End Class
