' A stand-in for the parts of System.Management (WMI) that this program calls, written for it:
' MainForm.UpdateFirstTimeSoftware runs New ManagementObjectSearcher("Select * from Win32_Processor"),
' walks Get() and reads obj("ProcessorID"). Mono's System.Management throws NotImplementedException
' there. This answers that one query from this machine's /proc/cpuinfo: one object per physical
' processor, its ProcessorID built as WMI builds it on x86, the CPUID leaf 1 EDX feature bits then
' the EAX signature (family, model, stepping) as 16 hex digits. A processor that lists no x86
' family gets a 16-digit hash of its /proc/cpuinfo entry instead.

Imports System.IO

Namespace Global.System.Management

    Public Class ManagementObjectSearcher

        Private ReadOnly QueryText As String

        Public Sub New(ByVal queryString As String)
            QueryText = queryString
        End Sub

        ''' <summary>Runs the query. Only "Select * from Win32_Processor" is known here.</summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim Words As String() = Split(Trim(QueryText), " ")
            Dim ClassName As String = ""
            For i As Integer = 0 To Words.Length - 2
                If String.Equals(Words(i), "from", StringComparison.OrdinalIgnoreCase) Then ClassName = Trim(Words(i + 1))
            Next
            If String.Equals(ClassName, "Win32_Processor", StringComparison.OrdinalIgnoreCase) Then
                Return New ManagementObjectCollection(Processors())
            End If
            Throw New ManagementException("Invalid class " & ClassName)
        End Function

        Private Shared Function Processors() As List(Of ManagementObject)
            Dim Result As New List(Of ManagementObject)
            Dim Blocks As New List(Of Dictionary(Of String, String))
            Try
                Dim Current As Dictionary(Of String, String) = Nothing
                For Each Line As String In File.ReadAllLines("/proc/cpuinfo")
                    If Trim(Line) = "" Then
                        Current = Nothing
                        Continue For
                    End If
                    Dim Colon As Integer = Line.IndexOf(":"c)
                    If Colon < 0 Then Continue For
                    If Current Is Nothing Then
                        Current = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                        Blocks.Add(Current)
                    End If
                    Current(Line.Substring(0, Colon).Trim) = Line.Substring(Colon + 1).Trim
                Next
            Catch ex As Exception
            End Try
            ' WMI lists sockets, not logical processors.
            Dim Seen As New List(Of String)
            For Each Block As Dictionary(Of String, String) In Blocks
                Dim Socket As String = If(Block.ContainsKey("physical id"), Block("physical id"), "0")
                If Seen.Contains(Socket) Then Continue For
                Seen.Add(Socket)
                Dim Props As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                Props("ProcessorId") = ProcessorId(Block)
                Result.Add(New ManagementObject(Props))
            Next
            If Result.Count = 0 Then
                Dim Props As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                Props("ProcessorId") = HashId(Environment.MachineName & "|" & Environment.ProcessorCount)
                Result.Add(New ManagementObject(Props))
            End If
            Return Result
        End Function

        Private Shared ReadOnly EdxFlags As String() = {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "", "sep", "mtrr", "pge", "mca", "cmov", "pat", "pse36", "pn", "clflush", "", "dts", "acpi", "mmx", "fxsr", "sse", "sse2", "ss", "ht", "tm", "ia64", "pbe"}

        Private Shared Function ProcessorId(ByVal Block As Dictionary(Of String, String)) As String
            Dim Family, Model, Stepping As Integer
            If Not (Block.ContainsKey("cpu family") AndAlso Integer.TryParse(Block("cpu family"), Family)) Then
                Dim Text As New System.Text.StringBuilder
                For Each Pair As KeyValuePair(Of String, String) In Block
                    If Not String.Equals(Pair.Key, "processor", StringComparison.OrdinalIgnoreCase) AndAlso Not Pair.Key.ToLowerInvariant.Contains("mhz") AndAlso Not Pair.Key.ToLowerInvariant.Contains("bogomips") Then
                        Text.Append(Pair.Key).Append("=").Append(Pair.Value).Append(";")
                    End If
                Next
                Return HashId(Text.ToString)
            End If
            If Block.ContainsKey("model") Then Integer.TryParse(Block("model"), Model)
            If Block.ContainsKey("stepping") Then Integer.TryParse(Block("stepping"), Stepping)

            ' CPUID leaf 1 EAX: stepping, model, family, extended model, extended family.
            Dim BaseFamily As Integer = If(Family >= 15, 15, Family)
            Dim ExtFamily As Integer = If(Family >= 15, Family - 15, 0)
            Dim BaseModel As Integer = Model And &HF
            Dim ExtModel As Integer = If(Family = 6 OrElse Family >= 15, (Model >> 4) And &HF, 0)
            Dim Eax As UInteger = CUInt((Stepping And &HF) Or (BaseModel << 4) Or (BaseFamily << 8) Or (ExtModel << 16) Or ((ExtFamily And &HFF) << 20))

            ' CPUID leaf 1 EDX: the feature bits the kernel names in "flags".
            Dim Edx As UInteger = 0
            If Block.ContainsKey("flags") Then
                Dim Flags As New List(Of String)(Block("flags").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))
                For Bit As Integer = 0 To 31
                    If EdxFlags(Bit) <> "" AndAlso Flags.Contains(EdxFlags(Bit)) Then Edx = Edx Or (1UI << Bit)
                Next
            End If
            Return Edx.ToString("X8") & Eax.ToString("X8")
        End Function

        ''' <summary>16 hex digits: two 32-bit FNV-1a hashes of the text, from two starting values.</summary>
        Private Shared Function HashId(ByVal Text As String) As String
            Dim Bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(Text)
            Return Fnv(Bytes, 2166136261UI).ToString("X8") & Fnv(Bytes, 3735928559UI).ToString("X8")
        End Function

        Private Shared Function Fnv(ByVal Bytes As Byte(), ByVal Start As UInteger) As UInteger
            Dim Hash As UInteger = Start
            For Each B As Byte In Bytes
                Hash = Hash Xor B
                Hash = CUInt((CULng(Hash) * 16777619UL) And &HFFFFFFFFUL)
            Next
            Return Hash
        End Function

    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable

        Private ReadOnly Items As List(Of ManagementObject)

        Friend Sub New(ByVal Objects As List(Of ManagementObject))
            Items = Objects
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator
        End Function

    End Class

    Public Class ManagementObject

        Private ReadOnly Properties As Dictionary(Of String, Object)

        Friend Sub New(ByVal Values As Dictionary(Of String, Object))
            Properties = Values
        End Sub

        ''' <summary>A property by name, without regard to case; an unknown name throws, as WMI does.</summary>
        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                If Properties.ContainsKey(propertyName) Then Return Properties(propertyName)
                Throw New ManagementException("Not found")
            End Get
        End Property

    End Class

    Public Class ManagementException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

    End Class

End Namespace
