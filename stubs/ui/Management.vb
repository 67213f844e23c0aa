' Stand-in for the WMI classes of System.Management that 模块.HuoQuCpuId and HuoQuMac use (Mono's
' GetInstances throws NotImplementedException). Being types of teldalin, these names win over the
' file's Imports System.Management. Only what the two functions call: New ManagementClass(name),
' GetInstances, and Properties(name).Value (names without regard to case), for two WMI classes:
' - Win32_Processor: one instance per physical processor of /proc/cpuinfo; ProcessorId is what CPUID
'   leaf 1 gives, as WMI shows it: the feature flags (EDX) then the signature (EAX), in hex;
' - Win32_NetworkAdapterConfiguration: one instance per network adapter; MACAddress as
'   "00:1A:2B:3C:4D:5E", Nothing for an adapter without one (loopback).
Public Class ManagementClass
    Private ReadOnly Name As String

    ''' <summary>CPUID leaf 1 EDX bits 0-31 as /proc/cpuinfo names them.</summary>
    Private Shared ReadOnly EdxFlags As String() = {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "", "sep", "mtrr", "pge", "mca", "cmov", "pat", "pse36", "pn", "clflush", "", "dts", "acpi", "mmx", "fxsr", "sse", "sse2", "ss", "ht", "tm", "ia64", "pbe"}

    Public Sub New(ByVal path As String)
        Name = path
    End Sub

    Public Function GetInstances() As ManagementObjectCollection
        Dim instances As New ManagementObjectCollection
        If String.Equals(Name, "Win32_Processor", StringComparison.OrdinalIgnoreCase) Then
            Dim physical As New List(Of String)
            For Each block As String In IO.File.ReadAllText("/proc/cpuinfo").Split({vbLf & vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim fields As New Dictionary(Of String, String)
                For Each line As String In block.Split(ChrW(10))
                    If line.Contains(":") Then fields(line.Substring(0, line.IndexOf(":")).Trim()) = line.Substring(line.IndexOf(":") + 1).Trim()
                Next
                Dim id As String = If(fields.ContainsKey("physical id"), fields("physical id"), "0")
                If physical.Contains(id) Then Continue For
                physical.Add(id)
                Dim family As Integer = Val(If(fields.ContainsKey("cpu family"), fields("cpu family"), "0"))
                Dim model As Integer = Val(If(fields.ContainsKey("model"), fields("model"), "0"))
                Dim eax As Long = Val(If(fields.ContainsKey("stepping"), fields("stepping"), "0")) Or ((model And 15) << 4) Or (CLng(Math.Min(family, 15)) << 8) Or (CLng(model >> 4) << 16) Or (CLng(Math.Max(family - 15, 0)) << 20)
                Dim edx As Long = 0
                Dim flags As String() = If(fields.ContainsKey("flags"), fields("flags"), "").Split(" "c)
                For bit As Integer = 0 To 31
                    If EdxFlags(bit) <> "" AndAlso Array.IndexOf(flags, EdxFlags(bit)) >= 0 Then edx = edx Or (1L << bit)
                Next
                instances.Add(New ManagementObject("ProcessorId", edx.ToString("X8") & eax.ToString("X8")))
            Next
        ElseIf String.Equals(Name, "Win32_NetworkAdapterConfiguration", StringComparison.OrdinalIgnoreCase) Then
            For Each adapter As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                Dim bytes As Byte() = adapter.GetPhysicalAddress().GetAddressBytes()
                Dim mac As String = Nothing
                If bytes.Length > 0 AndAlso adapter.NetworkInterfaceType <> System.Net.NetworkInformation.NetworkInterfaceType.Loopback Then mac = BitConverter.ToString(bytes).Replace("-", ":")
                instances.Add(New ManagementObject("MACAddress", mac))
            Next
        End If
        Return instances
    End Function
End Class

Public Class ManagementObjectCollection
    Inherits List(Of ManagementObject)
End Class

Public Class ManagementObject
    Public ReadOnly Properties As New Dictionary(Of String, PropertyData)(StringComparer.OrdinalIgnoreCase)

    Friend Sub New(ByVal name As String, ByVal value As Object)
        Properties(name) = New PropertyData With {.Value = value}
    End Sub
End Class

Public Class PropertyData
    Public Property Value As Object
End Class
