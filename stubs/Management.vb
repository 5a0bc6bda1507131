' Stand-in for Windows Management Instrumentation (System.Management), which Mono does not
' implement (its classes throw NotImplementedException). It holds only the members that
' Registration.GetProcessorId and GetHDSerial use, and answers only their two questions, from
' this machine's own data:
'   "Select * From Win32_Processor"        -> ProcessorID, built from /proc/cpuinfo
'   "Win32_LogicalDisk.DeviceID=""C:"""     -> VolumeSerialNumber, from /etc/machine-id
' Any other query or path throws.
Imports System.Collections
Imports System.Collections.Generic
Imports System.IO

Namespace System.Management

    Public Class ManagementObjectSearcher
        Private query As String

        Public Sub New(ByVal queryString As String)
            query = queryString
        End Sub

        ''' <summary>
        ''' Only "Select * From Win32_Processor" is answered, with one processor: the first block
        ''' of /proc/cpuinfo.
        ''' </summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim words() As String = query.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim className As String = ""
            For i As Integer = 0 To words.Length - 2
                If String.Compare(words(i), "From", True) = 0 Then className = words(i + 1)
            Next
            If String.Compare(className, "Win32_Processor", True) <> 0 Then
                Throw New Exception("Invalid class: " & query)
            End If
            Dim props As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            props("ProcessorID") = ProcessorIdFrom(File.ReadAllText("/proc/cpuinfo"))
            Return New ManagementObjectCollection(New ManagementObject(props))
        End Function

        Public Sub Dispose()
        End Sub

        ''' <summary>
        ''' 16 hex digits as Windows gives them. On x86 that is CPUID leaf 1, EDX then EAX: EDX
        ''' rebuilt from the cpuinfo flags, EAX from family, model and stepping. On Arm, cpuinfo
        ''' has no such fields, so the value is the MIDR register rebuilt from the CPU implementer,
        ''' variant, part and revision lines (architecture field F for ARMv8), padded to 16 digits.
        ''' </summary>
        Private Shared Function ProcessorIdFrom(ByVal cpuinfo As String) As String
            ' Fields of the first processor block only.
            Dim f As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each line As String In cpuinfo.Split(New Char() {ControlChars.Lf})
                If line.Trim() = "" Then
                    If f.Count > 0 Then Exit For
                    Continue For
                End If
                Dim colon As Integer = line.IndexOf(":"c)
                If colon > 0 Then f(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
            Next

            If f.ContainsKey("vendor_id") Then
                Dim family As Integer = CInt(f("cpu family"))
                Dim model As Integer = CInt(f("model"))
                Dim stepping As Integer = CInt(f("stepping"))
                Dim eax As Long = (model And 15) * &H10L + stepping
                eax += (model >> 4) * &H10000L
                If family >= 15 Then
                    eax += 15 * &H100L + (family - 15) * &H100000L
                Else
                    eax += family * &H100L
                End If
                ' Linux's names of the EDX bits of leaf 1, bit 0 first ("" for reserved bits).
                Dim bits() As String = {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "", "sep", _
                    "mtrr", "pge", "mca", "cmov", "pat", "pse36", "pn", "clflush", "", "dts", "acpi", "mmx", "fxsr", "sse", _
                    "sse2", "ss", "ht", "tm", "ia64", "pbe"}
                Dim flags As New List(Of String)(f("flags").Split(" "c))
                Dim edx As Long = 0
                For b As Integer = 0 To 31
                    If bits(b) <> "" AndAlso flags.Contains(bits(b)) Then edx += 1L << b
                Next
                Return edx.ToString("X8") & eax.ToString("X8")
            End If

            If f.ContainsKey("CPU implementer") Then
                Dim midr As Long = Convert.ToInt64(f("CPU implementer"), 16) * &H1000000L _
                    + Convert.ToInt64(f("CPU variant"), 16) * &H100000L _
                    + &HF0000L _
                    + Convert.ToInt64(f("CPU part"), 16) * &H10L _
                    + CLng(f("CPU revision"))
                Return midr.ToString("X16")
            End If

            Throw New Exception("No processor identification in /proc/cpuinfo")
        End Function
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable

        Private items As New List(Of ManagementObject)

        Friend Sub New(ByVal ParamArray objects() As ManagementObject)
            items.AddRange(objects)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.GetEnumerator()
        End Function
    End Class

    Public Class ManagementObject
        Private props As Dictionary(Of String, Object)

        Friend Sub New(ByVal properties As Dictionary(Of String, Object))
            props = properties
        End Sub

        ''' <summary>
        ''' Only the path Win32_LogicalDisk.DeviceID="C:" is answered. This machine has no C:, so
        ''' its serial stands for the volume the system is installed on: the first 8 hex digits of
        ''' the machine id, written once when the system was installed, in upper case.
        ''' </summary>
        Public Sub New(ByVal path As String)
            If String.Compare(path.Replace(" ", ""), "Win32_LogicalDisk.DeviceID=""C:""", True) <> 0 Then
                Throw New Exception("Not found: " & path)
            End If
            props = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            props("DeviceID") = "C:"
            props("VolumeSerialNumber") = File.ReadAllText("/etc/machine-id").Trim().Substring(0, 8).ToUpperInvariant()
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return Properties(propertyName).Value
            End Get
        End Property

        Public ReadOnly Property Properties(ByVal propertyName As String) As PropertyData
            Get
                If Not props.ContainsKey(propertyName) Then Throw New Exception("Not found: " & propertyName)
                Return New PropertyData(props(propertyName))
            End Get
        End Property

        Public Sub Dispose()
        End Sub
    End Class

    Public Class PropertyData
        Private propertyValue As Object

        Friend Sub New(ByVal value As Object)
            propertyValue = value
        End Sub

        Public ReadOnly Property Value() As Object
            Get
                Return propertyValue
            End Get
        End Property
    End Class

End Namespace
