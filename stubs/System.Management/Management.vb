' STAND-IN FOR WMI (System.Management). Mono's System.Management implements no call, and no machine
' here runs WMI, so this small library takes its place for HostScanner.scanHost. It holds only the members
' scanHost calls. A scope connects only to this machine's own loopback addresses (127.0.0.0/8) and
' answers each query by reading this machine's inventory from Linux (/proc, /sys, /etc) when the
' query runs; any other host fails as a machine whose WMI cannot be reached does.
Imports System.Collections.Generic
Imports System.IO
Imports System.Net

Namespace System.Management

    Public Class ManagementScope
        Friend Path As String

        Public Sub New(ByVal path As String)
            Me.Path = path
        End Sub

        ' The path reads \\host\root\cimv2.
        Public Sub Connect()
            Dim host As String = Path.TrimStart("\"c).Split("\"c)(0)
            Dim address As IPAddress = Nothing
            If Not (IPAddress.TryParse(host, address) AndAlso IPAddress.IsLoopback(address)) Then
                Throw New Runtime.InteropServices.COMException("The RPC server is unavailable. (Exception from HRESULT: 0x800706BA)", &H800706BA)
            End If
        End Sub
    End Class

    Public Class ObjectQuery
        Friend ClassName As String

        ' Keeps the class after FROM, as in "SELECT * FROM Win32_Processor".
        Public Sub New(ByVal query As String)
            Dim words As String() = query.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            ClassName = words(Array.FindIndex(words, Function(w) w.Equals("FROM", StringComparison.OrdinalIgnoreCase)) + 1)
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Private query As ObjectQuery

        Public Sub New(ByVal scope As ManagementScope, ByVal query As ObjectQuery)
            Me.query = query
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim found As New ManagementObjectCollection
            Select Case query.ClassName.ToLowerInvariant()
                Case "win32_computersystem"
                    Dim system As New ManagementObject
                    system.Properties("TotalPhysicalMemory") = CULng(ReadField("/proc/meminfo", "MemTotal").Split(" "c)(0)) * 1024UL
                    system.Properties("UserName") = Environment.UserDomainName & "\" & Environment.UserName
                    system.Properties("Name") = Environment.MachineName
                    found.Items.Add(system)
                Case "win32_computersystemproduct"
                    Dim product As New ManagementObject
                    product.Properties("IdentifyingNumber") = ReadSerial()
                    found.Items.Add(product)
                Case "win32_diskdrive"
                    For Each block As String In Directory.GetDirectories("/sys/block")
                        Dim name As String = IO.Path.GetFileName(block)
                        If name.StartsWith("loop") OrElse name.StartsWith("ram") OrElse name.StartsWith("zram") Then Continue For
                        Dim disk As New ManagementObject
                        disk.Properties("Size") = CULng(File.ReadAllText(block & "/size").Trim()) * 512UL
                        found.Items.Add(disk)
                    Next
                Case "win32_processor"
                    Dim cpuMHz As String = ReadField("/proc/cpuinfo", "cpu MHz")
                    Dim speed As Double
                    If cpuMHz IsNot Nothing Then
                        speed = Double.Parse(cpuMHz, Globalization.CultureInfo.InvariantCulture)
                    ElseIf File.Exists("/sys/devices/system/cpu/cpu0/cpufreq/scaling_cur_freq") Then
                        speed = CDbl(File.ReadAllText("/sys/devices/system/cpu/cpu0/cpufreq/scaling_cur_freq").Trim()) / 1000
                    End If
                    ' A machine that exposes no clock has no processor object to report.
                    If speed > 0 Then
                        Dim processor As New ManagementObject
                        processor.Properties("CurrentClockSpeed") = CUInt(Math.Round(speed))
                        found.Items.Add(processor)
                    End If
                Case Else
                    Throw New ArgumentException("Invalid class " & query.ClassName)
            End Select
            Return found
        End Function

        ' The value after the colon of the first line that starts with name, or Nothing.
        Private Shared Function ReadField(ByVal file As String, ByVal name As String) As String
            For Each line As String In IO.File.ReadAllLines(file)
                If line.StartsWith(name) AndAlso line.Contains(":") Then Return line.Substring(line.IndexOf(":"c) + 1).Trim()
            Next
            Return Nothing
        End Function

        Private Shared Function ReadSerial() As String
            Try
                Return File.ReadAllText("/sys/class/dmi/id/product_serial").Trim()
            Catch ex As Exception
                Return File.ReadAllText("/etc/machine-id").Trim()
            End Try
        End Function
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable
        Friend Items As New List(Of ManagementObject)

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class ManagementObject
        ' Property names match without regard to case, as in WMI.
        Friend Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return Properties(propertyName)
            End Get
        End Property
    End Class

End Namespace
