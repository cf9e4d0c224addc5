' Builds a one-line, tab-separated inventory record for an IPv4 address given as four separate
' parts. scanHost pings the address first and queries WMI only if a reply arrives. It reads
' memory, user, host name, serial number, disk size and clock speed, then runs the raw values
' through the formatting helpers below. WMI errors do not abort the scan; their message is
' appended to the record.
Imports System
Imports System.Management

Public Class HostScanner

    Public Function scanHost(ByRef str1 As String, ByRef str2 As String, ByRef str3 As String, ByRef str4 As String) As String
        Dim ping As Boolean
        Dim scope As ManagementScope
        Dim computerSystemQuery As ObjectQuery
        Dim ttype As String = "REPLY"
        Dim productQuery As ObjectQuery
        Dim diskQuery As ObjectQuery
        Dim processorQuery As ObjectQuery
        Dim computerSystemSearcher As ManagementObjectSearcher
        Dim productSearcher As ManagementObjectSearcher
        Dim diskSearcher As ManagementObjectSearcher
        Dim processorSearcher As ManagementObjectSearcher
        Dim computerSystems As ManagementObjectCollection
        Dim products As ManagementObjectCollection
        Dim disks As ManagementObjectCollection
        Dim processors As ManagementObjectCollection
        Dim ERR As String = ""
        Dim tRam2 As String = ""
        Dim tDisk As String = ""
        Dim GCPU As String = ""
        Dim USERN As String = ""
        Dim hostName As String = ""
        Dim serialNumber As String = ""
        Dim computerSystem As ManagementObject
        Dim product As ManagementObject
        Dim disk As ManagementObject
        Dim processor As ManagementObject

        Try

            ' Parts are joined with dots and pinged with a 500 ms timeout. An exception, such as
            ' one from a malformed part, leaves ping False.
            ping = My.Computer.Network.Ping(str1 & "." & str2 & "." & str3 & "." & str4, 500)

            If Not ping Then
                ttype = "NO REPLY"
            End If
        Catch
            ttype = "NO REPLY"
        End Try
        ' Hosts that do not reply skip WMI, so their fields stay empty.
        If ping = True Then

            scope = New ManagementScope("\\" & str1 & "." & str2 & "." & str3 & "." & str4 & "\root\cimv2")

            Try
                scope.Connect()

                computerSystemQuery = New ObjectQuery("SELECT * FROM Win32_ComputerSystem")
                productQuery = New ObjectQuery("SELECT * FROM Win32_ComputerSystemProduct")
                diskQuery = New ObjectQuery("SELECT * FROM Win32_DiskDrive")
                processorQuery = New ObjectQuery("SELECT * FROM Win32_Processor")

                computerSystemSearcher = New ManagementObjectSearcher(scope, computerSystemQuery)
                productSearcher = New ManagementObjectSearcher(scope, productQuery)
                diskSearcher = New ManagementObjectSearcher(scope, diskQuery)
                processorSearcher = New ManagementObjectSearcher(scope, processorQuery)

                computerSystems = computerSystemSearcher.Get()
                products = productSearcher.Get()
                disks = diskSearcher.Get()
                processors = processorSearcher.Get()

                ' Each loop overwrites its variable, so when several instances match, only the
                ' last one enumerated is kept. For example, one disk's size is reported, not a
                ' total.
                For Each computerSystem In computerSystems
                    tRam2 = computerSystem("TotalPhysicalMemory")
                    USERN = computerSystem("UserName")
                    hostName = computerSystem("Name")
                Next


                For Each product In products
                    serialNumber = product("IdentifyingNumber")
                Next

                For Each disk In disks
                    tDisk = disk("size")
                Next

                For Each processor In processors


                    GCPU = processor("CurrentClockSpeed")
                Next


            Catch e As Exception
                ' This message is later joined directly after the serial number, with no tab
                ' before it.
                ERR = e.Message
            End Try
        End If

        ' Formatting runs even when nothing was collected.
        tRam2 = SetBytes(tRam2)
        tDisk = SetBytes(tDisk)
        USERN = trimdomain(USERN)
        GCPU = SetCPU(GCPU)
        ' Fields in order: address, status, host name, memory, disk, user, clock speed, serial
        ' (plus any error).
        Return str1 & "." & str2 & "." & str3 & "." & str4 & vbTab & ttype & vbTab & hostName & vbTab & tRam2 & vbTab & tDisk & vbTab & USERN & vbTab & GCPU & vbTab & serialNumber & ERR
    End Function
    ''' <summary>
    ''' Thresholds are powers of 1024. 1610612736 passes 1073741824 and gives "1.50 GB"; 2048 gives
    ''' "2.00 KB"; 500 gives "500 Bytes". Any exception is swallowed and the result stays Nothing.
    ''' </summary>
    Public Function SetBytes(ByVal Bytes) As String

        Try

            If Bytes >= 1073741824 Then
                SetBytes = Format(Bytes / 1024 / 1024 / 1024, "#0.00") & " GB"

            ElseIf Bytes >= 1048576 Then
                SetBytes = Format(Bytes / 1024 / 1024, "#0.00") & " MB"
            ElseIf Bytes >= 1024 Then
                SetBytes = Format(Bytes / 1024, "#0.00") & " KB"

            ElseIf Bytes < 1024 Then
                SetBytes = Fix(Bytes) & " Bytes"
            End If
        Catch
        End Try

    End Function
    Public Function trimdomain(ByRef USR As String)

        If USR Is Nothing Then USR = ""
        Dim i As Integer = InStr(USR, "\")
        If (i > 0) Then
            USR = USR.Substring(i)
        End If
        USR = USR.ToUpper
        Return USR
    End Function
    Public Function trimDNS(ByVal result)

        ' Keeps the text before the first dot: "host.example.com" gives i=5, Substring(0,4) and
        ' then "HOST". With no dot, the whole text is uppercased.
        Dim i As Integer = InStr(1, result, ".")
        If (i > 0) Then
            result = result.Substring(0, i - 1)
        End If
        result = result.ToUpper
        Return result

    End Function
    Public Function SetCPU(ByVal CPU As String)


        ' The value is a digit count of MHz. "800" becomes "800 Mhz". Appending the unit lengthens
        ' it, so the four-digit check below cannot also fire.
        If CPU.Length = 3 Then 'Mhz
            CPU = CPU & " " & "Mhz"

        End If

        ' A point goes after the first digit, so "2400" becomes "2.400 Ghz". Other lengths,
        ' including empty, are returned unchanged.
        If CPU.Length = 4 Then ' Ghz
            CPU = CPU.Insert(1, ".") & " Ghz"
        End If


        Return CPU
    End Function
End Class
