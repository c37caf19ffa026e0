' Stand-in for System.Management on a machine without Windows management data (Mono does not
' implement it). Only the members the program calls, answering the three classes it asks for
' from this machine: Win32_Processor from /proc/cpuinfo, Win32_LogicalDisk from the root file
' system, Win32_NetworkAdapter from /sys/class/net.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq

Namespace System.Management

    Public Class PropertyData
        Public Property Value As Object
    End Class

    Public Class PropertyDataCollection
        Private ReadOnly Values As Dictionary(Of String, Object)

        Friend Sub New(ByVal values As Dictionary(Of String, Object))
            Me.Values = values
        End Sub

        ''' <summary>
        ''' An unknown property name gives a PropertyData whose Value is Nothing in this stub,
        ''' whereas System.Management throws a ManagementException for a name the object does not
        ''' have.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal propertyName As String) As PropertyData
            Get
                Dim v As Object = Nothing
                Values.TryGetValue(propertyName, v)
                Return New PropertyData With {.Value = v}
            End Get
        End Property
    End Class

    Public Class ManagementObject
        Implements IDisposable
        Private ReadOnly Values As Dictionary(Of String, Object)

        Friend Sub New(ByVal values As Dictionary(Of String, Object))
            Me.Values = values
        End Sub

        ' A path such as Win32_LogicalDisk.DeviceID="C:" names the first instance of its class.
        Public Sub New(ByVal path As String)
            Me.New(ManagementClass.Instances(path.Split("."c)(0)).FirstOrDefault())
        End Sub

        Public ReadOnly Property Properties As PropertyDataCollection
            Get
                Return New PropertyDataCollection(Values)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return Properties(propertyName).Value
            End Get
        End Property

        ''' <summary>
        ''' Does nothing in this stub; the library's ManagementObject releases its underlying WMI
        ''' object here.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class ManagementClass
        Private ReadOnly ClassName As String

        Public Sub New(ByVal path As String)
            ClassName = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Dim all As New ManagementObjectCollection()
            For Each v In Instances(ClassName)
                all.Add(New ManagementObject(v))
            Next
            Return all
        End Function

        Friend Shared Function Instances(ByVal className As String) As List(Of Dictionary(Of String, Object))
            Dim found As New List(Of Dictionary(Of String, Object))
            ' Any other class name yields an empty list here, so GetInstances returns an empty
            ' collection where WMI would throw a ManagementException for a class it does not know.
            Select Case className.Trim().ToLowerInvariant()
                Case "win32_processor"
                    found.Add(New Dictionary(Of String, Object) From {{"ProcessorId", ProcessorId()}})
                Case "win32_logicaldisk"
                    ' Only one disk is reported, always with DeviceID "C:" whatever the root
                    ' device is, while WMI lists every logical disk under its own drive letter.
                    found.Add(New Dictionary(Of String, Object) From {{"DeviceID", "C:"}, {"VolumeSerialNumber", VolumeSerial()}})
                Case "win32_networkadapter"
                    For Each dir As String In Directory.GetDirectories("/sys/class/net").OrderBy(Function(d) d)
                        Dim mac As String = File.ReadAllText(Path.Combine(dir, "address")).Trim().ToUpperInvariant()
                        found.Add(New Dictionary(Of String, Object) From {{"Name", Path.GetFileName(dir)},
                                  {"MACAddress", If(mac = "" Or mac = "00:00:00:00:00:00", Nothing, mac)}})
                    Next
            End Select
            Return found
        End Function

        ' The processor signature (family, model, stepping) and the feature bits of its first
        ' feature word, written as Windows writes ProcessorId: 8 hex digits of each.
        Private Shared Function ProcessorId() As String
            Dim info As New Dictionary(Of String, String)
            For Each line As String In File.ReadLines("/proc/cpuinfo")
                If line.Trim() = "" Then Exit For
                Dim colon As Integer = line.IndexOf(":"c)
                If colon > 0 Then info(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
            Next
            Dim family As Integer = Val(info("cpu family")), model As Integer = Val(info("model")), stepping As Integer = Val(info("stepping"))
            Dim signature As Long = stepping Or ((model And 15) << 4) Or ((Math.Min(family, 15) And 15) << 8) Or ((model >> 4) << 16) Or (Math.Max(family - 15, 0) << 20)
            Dim names As String() = {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "", "sep", "mtrr", "pge", "mca", "cmov",
                                     "pat", "pse36", "pn", "clflush", "", "dts", "acpi", "mmx", "fxsr", "sse", "sse2", "ss", "ht", "tm", "ia64", "pbe"}
            Dim flags As String() = If(info.ContainsKey("flags"), info("flags").Split(" "c), New String() {})
            Dim features As Long = 0
            For bit As Integer = 0 To 31
                If names(bit) <> "" AndAlso flags.Contains(names(bit)) Then features = features Or (1L << bit)
            Next
            Return features.ToString("X8") & signature.ToString("X8")
        End Function

        ' The first four bytes of the root file system's UUID (ext2/3/4 superblock) where the
        ' device can be read, else its device number.
        Private Shared Function VolumeSerial() As String
            Dim root As String() = File.ReadLines("/proc/self/mountinfo").Select(Function(l) l.Split(" "c)).First(Function(f) f(4) = "/")
            Dim source As String = root(Array.IndexOf(root, "-") + 2)
            Try
                Using s As New FileStream(source, FileMode.Open, FileAccess.Read)
                    Dim block(1279) As Byte
                    s.Read(block, 0, block.Length)
                    If block(1080) = &H53 And block(1081) = &HEF Then Return BitConverter.ToString(block, 1128, 4).Replace("-", "")
                End Using
            Catch ex As Exception When TypeOf ex Is IOException Or TypeOf ex Is UnauthorizedAccessException
            End Try
            Dim device As String() = root(2).Split(":"c)
            Return ((CLng(device(0)) << 16) Or CLng(device(1))).ToString("X8")
        End Function
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly Query As String

        Public Sub New(ByVal queryString As String)
            Query = queryString
        End Sub

        ' Reads the class name after FROM in a query such as "Select * From Win32_NetworkAdapter".
        Public Function [Get]() As ManagementObjectCollection
            ' Everything after the class name, such as a WHERE clause, is ignored, so every
            ' instance of the class comes back; WMI would filter them by the condition.
            Dim words As String() = Query.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim from As Integer = Array.FindIndex(words, Function(w) w.ToLowerInvariant() = "from")
            Return New ManagementClass(words(from + 1)).GetInstances()
        End Function
    End Class

End Namespace
