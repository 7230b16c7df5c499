' Stand-in for BizDllHw (Functions), the maker's licence and hardware-id library. It returns this
' machine's ids (machine id, CPU signature, disk and board details as the system shows them) and
' never makes or accepts a registration: ProcessRegistration6 refuses, DecryptExpiry reads nothing,
' so an unregistered copy stays a trial.

Namespace BizDllHw
    Public Class Functions

        ''' <summary>This machine's id (from /etc/machine-id, else the machine name), the key aside.</summary>
        Public Function GetSystemID(ByVal Version As Integer, ByVal CdKey As String) As String
            Dim id As String = UCase(ReadText("/etc/machine-id", "/var/lib/dbus/machine-id").Trim)
            If id = "" Then id = UCase(Environment.MachineName)
            Return id
        End Function

        Public Function ProcessRegistration6(ByVal Phone As String, ByVal RegCode As String, ByVal Version As Integer,
                                             ByVal Expiry As String, ByVal CdKey As String, ByVal RegDate As String) As String
            Throw New InvalidOperationException("Registration is not available on this machine. The program runs as a trial version.")
        End Function

        Public Function DecryptExpiry(ByVal AuthPart As String, ByVal CdKey As String) As String
            Return ""
        End Function

        ''' <summary>CPU vendor and signature (family, model, stepping) from /proc/cpuinfo.</summary>
        Public Function CpuId() As String
            Dim info = ReadText("/proc/cpuinfo").Split(ChrW(10)).TakeWhile(Function(l) l.Trim <> "").Select(Function(l) l.Split(":"c)).Where(Function(p) p.Length > 1).
                GroupBy(Function(p) p(0).Trim).ToDictionary(Function(g) g.Key, Function(g) g.First()(1).Trim)
            Dim v As Func(Of String, String) = Function(k) If(info.ContainsKey(k), info(k), "0")
            Return (v("vendor_id") & "-" & CInt(Val(v("cpu family"))).ToString("X2") & CInt(Val(v("model"))).ToString("X2") & CInt(Val(v("stepping"))).ToString("X2")).PadRight(16, "0"c)
        End Function

        Public Function GetHDDSerial() As String
            Return Disk("serial")
        End Function
        Public Function GetHDDModelNo() As String
            Return Disk("model")
        End Function
        Public Function GetHDDfirmware() As String
            Return Disk("firmware_rev", "rev")
        End Function
        Public Function MbSerialNumber() As String
            Return ReadText("/sys/class/dmi/id/board_serial", "/sys/class/dmi/id/product_uuid").Trim
        End Function

        Public Function GetHDDSerial6() As String
            Return GetHDDSerial()
        End Function
        Public Function GetHDDModelNo6() As String
            Return GetHDDModelNo()
        End Function
        Public Function GetHDDfirmware6() As String
            Return GetHDDfirmware()
        End Function
        Public Function MbSerialNumber6() As String
            Return MbSerialNumber()
        End Function

        ''' <summary>A detail of the first disk under /sys/block that shows it.</summary>
        Private Function Disk(ParamArray names() As String) As String
            If Not Directory.Exists("/sys/block") Then Return ""
            For Each dev In Directory.GetDirectories("/sys/block").OrderBy(Function(d) d)
                Dim s As String = ReadText(names.Select(Function(n) Path.Combine(dev, "device", n)).ToArray).Trim
                If s <> "" Then Return s
            Next
            Return ""
        End Function

        Private Function ReadText(ParamArray files() As String) As String
            For Each f In files
                Try
                    If File.Exists(f) Then Return File.ReadAllText(f)
                Catch ex As Exception
                End Try
            Next
            Return ""
        End Function
    End Class
End Namespace
