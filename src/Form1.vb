Imports System.IO

Public Class Form1
    Public isdemo As Boolean = True 'demo mode, change to false if the full version is downloaded
    Private intDemoNo As Integer = 10 ' the number of IP address's to scan in the demo
    Private intDemoDays As Integer = 20 'number of days until the demo expires
    Public demoMSG As String = "The DEMO version is limited to scanning " & intDemoNo & " IPs. Please visit http://SolvoNex.com to purchase the full version"
    Public DemoName As String = "Hardware Scanner for Windows: DEMO Version - Limited to " & intDemoNo & " IPs. SolvoNex.com"

    Private scanner As New HostScanner
    Private ThreadTest As System.Threading.Thread

    Dim scancomplete As Boolean = False
    Dim scanrunning As Boolean
    Dim workText As New System.Text.StringBuilder
    ' Thread creations and runs
    Public Sub MyThreadTest()

        Dim loop4thLastStop As Integer

        ' get the loop data
        Dim loop1st As Integer = TextBox1.Text - 1
        Dim loop1stStop As Integer = TextBox1.Text - 1
        Dim loop2nd As Integer = TextBox2.Text - 1
        Dim loop2ndStop As Integer = TextBox2.Text - 1
        Dim loop3rd As Integer = TextBox3.Text - 1
        Dim loop3rdStop As Integer = TextBox6.Text - 1
        Dim loop4th As Integer = TextBox4.Text - 1
        Dim loop4thStop As Integer = TextBox5.Text - 1
        loop4thLastStop = loop4thStop

        Dim spansSubnets As Boolean

        ' Start the loop
        If loop3rdStop > loop3rd Then
            loop4thStop = 254
            spansSubnets = True
        End If

        For first As Integer = loop1st To loop1stStop
            Dim f2 As Integer = first + 1
            For second As Integer = loop2nd To loop2ndStop
                Dim s2 As Integer = second + 1
                For third As Integer = loop3rd To loop3rdStop
                    Dim t2 As Integer = third + 1


                    If third = loop3rdStop Then
                        loop4thStop = loop4thLastStop
                    End If


                    If third > loop3rd And spansSubnets = True Then
                        loop4th = 0
                    End If
                    For fourth5 As Integer = loop4th To loop4thStop
                        Dim fo2 As Integer = fourth5 + 1


                        Dim row As String = scanner.scanHost(f2, s2, t2, fo2)
                        SetText(row)
                        workText.Append(row)
                        workText.Append(vbCrLf)

                    Next
                Next
            Next
        Next
        scandone()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If String.IsNullOrEmpty(TextBox1.Text) Then
            Return
        End If
        If String.IsNullOrEmpty(TextBox2.Text) Then
            Return
        End If
        If String.IsNullOrEmpty(TextBox3.Text) Then
            Return
        End If
        If String.IsNullOrEmpty(TextBox4.Text) Then
            Return
        End If
        If String.IsNullOrEmpty(TextBox5.Text) Then
            Return
        End If
        If String.IsNullOrEmpty(TextBox6.Text) Then
            Return
        End If


        Button2.Enabled = True
        Dim caption As String
        caption = "IP Address" & vbTab & "Host Status" & vbTab & "Host Name" & vbTab & "System RAM" & vbTab & "HD Size" & vbTab & "User ID" & vbTab & "CPU" & vbTab & "Serial No."
        If scanrunning = False Then
            ListView1.Items.Clear()
            workText.Remove(0, workText.Length)
            workText.Append(caption)
            workText.Append(vbCrLf)

            lblStatus.Text = "Scan Started..."

            scanrunning = True
            scancomplete = False
            ThreadTest = New System.Threading.Thread(AddressOf MyThreadTest)
            ThreadTest.Start()
        Else
            MsgBox("Please Wait Until The Scan Is Complete, or stop the scan", MsgBoxStyle.OkOnly, Nothing)
        End If
    End Sub

    ' Thread Required delegate
    Delegate Sub SetTextCallback(ByVal [text] As String)

    ' Thread-safe method to set the TextBox
    Public Sub SetText(ByVal [text] As String)
        ' Do we need to call invoke?
        Try
            Dim Anarray() As String
            If ListView1.InvokeRequired Then
                Dim d As New SetTextCallback(AddressOf SetText)
                Me.Invoke(d, New Object() {[text]})
                Return
            End If
            Anarray = Split(text, vbTab)
            Dim lv As New ListViewItem
            lv.Text = Anarray(0)
            lv.SubItems.Add(Anarray(1))
            lv.SubItems.Add(Anarray(2))
            lv.SubItems.Add(Anarray(3))
            lv.SubItems.Add(Anarray(4))
            lv.SubItems.Add(Anarray(5))
            lv.SubItems.Add(Anarray(6))
            lv.SubItems.Add(Anarray(7))
            ListView1.Items.Add(lv)

        Catch ex As Exception

        End Try

    End Sub
    Function checkBox(ByRef strToCheck As String) As Boolean
        Try
            For i = 0 To strToCheck.Length - 1
                If Not UCase(strToCheck.Chars(i)) Like "[1234567890]" Then
                    MsgBox("Please Enter a Number", MsgBoxStyle.OkOnly, Nothing)
                    strToCheck = ""
                    Return False
                Else
                    If strToCheck > 255 Then
                        MsgBox("Please Enter a Number Less than 255", MsgBoxStyle.OkOnly, Nothing)
                        strToCheck = ""
                        Return False
                    End If
                End If
            Next
        Catch
        End Try
        Return True
    End Function
    Function TimeoutBox(ByRef strToCheck As String) As Boolean
        ' checks to make sure the number entered is a digit and is not more than 500
        Try
            For i = 0 To strToCheck.Length - 1
                If Not UCase(strToCheck.Chars(i)) Like "[1234567890]" Then
                    MsgBox("Please Enter a Number", MsgBoxStyle.OkOnly, Nothing)
                    strToCheck = "500"
                    Return False
                Else
                    If strToCheck > 500 Then
                        MsgBox("Please Enter a Number Between 0 - 500", MsgBoxStyle.OkOnly, Nothing)
                        strToCheck = "500"
                        Return False
                    End If
                End If
            Next
        Catch
        End Try
        Return True
    End Function


    Sub democheckLO(ByRef strToCheck1 As String, ByRef strToCheck2 As String)
        Dim maxips As Integer
        If isdemo = True Then
            Try
                For i As Integer = strToCheck1 - 1 To strToCheck2 - 1
                    maxips = maxips + 1
                    If maxips - 1 > intDemoNo Then
                        MsgBox(demoMSG, MsgBoxStyle.OkOnly, Nothing)
                        strToCheck2 = strToCheck1 + intDemoNo
                        Exit Sub
                    End If
                Next
            Catch
            End Try
        End If
    End Sub
    Sub democheckSLO(ByRef strToCheck1 As String, ByRef strToCheck2 As String)

        If isdemo = True Then
            Try

                If Val(strToCheck2) > Val(strToCheck1) Then
                    MsgBox(demoMSG, MsgBoxStyle.OkOnly, Nothing)
                    strToCheck2 = strToCheck1
                End If
            Catch
            End Try
        End If
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        checkBox(TextBox1.Text)

        lbl1st.Text = Val(TextBox1.Text)

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

        checkBox(TextBox2.Text)

        lbl2nd.Text = Val(TextBox2.Text)

    End Sub


    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        checkBox(TextBox3.Text)
        democheckSLO(TextBox3.Text, TextBox6.Text)
    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        checkBox(TextBox4.Text)
        democheckLO(TextBox4.Text, TextBox5.Text)

    End Sub

    Public Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        checkBox(TextBox5.Text)
        democheckLO(TextBox4.Text, TextBox5.Text)

    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
        checkBox(TextBox6.Text)
        democheckSLO(TextBox3.Text, TextBox6.Text)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ThreadTest.Abort()
        lblStatus.Text = "Scan Aborted..."
        scanrunning = False
        scancomplete = False
        Button1.Enabled = True
        Button2.Enabled = False
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Try
            ThreadTest.Abort()
        Catch
        End Try
        Application.Exit()

    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ThreadTest.Abort()
        Catch
        End Try

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        About.Show()

    End Sub


    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If scancomplete = True Or scanrunning = False Then
            ' Displays a SaveFileDialog so the user can save the scan results
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then
                Return
            End If
            'replace tabs with commas to make it csv
            workText.Replace(vbTab, ",")
            Try
                My.Computer.FileSystem.WriteAllText( _
                    SaveFileDialog1.FileName, workText.ToString, False)
            Catch ex As Exception
                MsgBox("Could not save the file due to the following error:" & vbCrLf & vbCrLf & ex.Message)
            End Try
        Else
            MsgBox("Please Wait Until The Scan Has Completed, Or Stop The Scan", MsgBoxStyle.OkOnly, Nothing)
        End If

    End Sub
    Sub scandone()
        scancomplete = True
        scanrunning = False
        MsgBox("Scan Complete", MsgBoxStyle.OkOnly, Nothing)

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If isdemo = True Then
            Me.Text = DemoName
            demoSub()
        End If
    End Sub

#Region "Demo settings"
    Sub demoSub()
        Dim demook As Boolean

        Dim todaysDate As Date = Date.Today
        Dim newdate As String = todaysDate
        Dim datepath As String 'path of data of demo filename
        Dim filepath As String 'path of data of demo filename
        Dim demodate As String 'date to convert and write
        Dim notimportant As String
        Dim SpecialDir As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        datepath = SpecialDir & "\NDFFS.DAT"
        filepath = SpecialDir & "\spdlfa.ccr"

        Dim rijs As New RijndaelSimple

        Dim CountFile As String
        CountFile = 0
        If File.Exists(datepath) Then
            CountFile = 1

        End If
        If File.Exists(filepath) Then
            CountFile = CountFile + 1

        End If
        If CountFile = 2 Then
            demook = True
        ElseIf CountFile = 0 Then
            demook = False
        End If
        If CountFile = 1 Then
            MsgBox("app broken")
            Application.Exit()
            Exit Sub
        End If
        If demook = True Then
            Try
                Dim sr As New StreamReader(datepath)
                demodate = sr.ReadToEnd()
                demodate = rijs.Decrypt(demodate, "hello1", "hello1", "SHA1", 2, "73FModFP01!@#fhX", 256)
                sr.Close()
            Catch ex As Exception
                If ex.Message <> "" Then
                    quitapp("tampered with")

                End If
            End Try

        End If
        If demook = False Then

            Try
                newdate = rijs.Encrypt(newdate, "hello1", "hello1", "SHA1", 2, "73FModFP01!@#fhX", 256) ' encrypt date
                Dim sw As New StreamWriter(datepath) ' write date to file
                Dim sw1 As New StreamWriter(filepath) ' write date to file
                sw.WriteLine(newdate)
                sw1.WriteLine(newdate)
                sw.Close()
                sw1.Close()

                Dim sr As New StreamReader(datepath)
                demodate = sr.ReadToEnd()
                demodate = rijs.Decrypt(demodate, "hello1", "hello1", "SHA1", 2, "73FModFP01!@#fhX", 256)

                sr.Close()
                demook = True
            Catch ex As Exception
                If ex.Message <> "" Then

                    quitapp("You Must Be a Local Admin")

                End If
            End Try

        End If
        If demook = True Then
            Try

                If CDate(demodate).AddDays(intDemoDays) > Date.Today Then
                    MsgBox("DEMO PERIOD: You have until the " & CDate(demodate).AddDays(intDemoDays) & " remaining on this demo")
                Else
                    MsgBox("Not within demo period, Please buy the full version")
                    Application.Exit()
                End If
            Catch ex As Exception
                If ex.Message <> "" Then
                    quitapp("tampered with")

                End If
            End Try
        End If
    End Sub

    Sub quitapp(ByVal msg As String)
        MsgBox(msg)
        Application.Exit()
    End Sub

#End Region

End Class
