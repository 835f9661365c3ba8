' Stand-in for Windows' WMI, compiled into PridaVik: there is no COM here, and Microsoft.VisualBasic's
' GetObject fails ("Cannot create ActiveX component"). This module's GetObject is found before that
' one and answers the one query the program makes, Win32_Processor, with the processors of this
' machine read from /proc/cpuinfo. ProcessorId is built as WMI builds it: the CPUID feature bits
' (EDX) and the signature (EAX) in hex, here from the flags, family, model and stepping listed there.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq

Public Module Wmi

    Private ReadOnly BitsEdx As String() = {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "", "sep",
        "mtrr", "pge", "mca", "cmov", "pat", "pse36", "pn", "clflush", "", "dts", "acpi", "mmx", "fxsr", "sse", "sse2", "ss", "ht", "tm", "ia64", "pbe"}

    Public Class Procesador
        Public Property ProcessorId As String
    End Class

    Public Class Servicio
        Public Function ExecQuery(consulta As String) As List(Of Procesador)
            If Not consulta.ToLowerInvariant().Contains("win32_processor") Then Throw New NotSupportedException(consulta)
            Dim lista As New List(Of Procesador)
            Dim fisicos As New HashSet(Of String)
            For Each bloque In File.ReadAllText("/proc/cpuinfo").Split({vbLf & vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim campos = bloque.Split(CChar(vbLf)).Where(Function(l) l.Contains(":")).
                    ToDictionary(Function(l) l.Substring(0, l.IndexOf(":"c)).Trim(), Function(l) l.Substring(l.IndexOf(":"c) + 1).Trim())
                If Not fisicos.Add(If(campos.ContainsKey("physical id"), campos("physical id"), "0")) Then Continue For
                lista.Add(New Procesador With {.ProcessorId = Id(campos)})
            Next
            Return lista
        End Function

        Private Shared Function Id(campos As Dictionary(Of String, String)) As String
            Dim familia = Valor(campos, "cpu family"), modelo = Valor(campos, "model"), paso = Valor(campos, "stepping")
            Dim eax = paso Or (modelo And &HF) << 4 Or (Math.Min(familia, 15) And &HF) << 8 Or (modelo >> 4) << 16 Or Math.Max(familia - 15, 0) << 20
            Dim banderas = If(campos.ContainsKey("flags"), campos("flags").Split(" "c), New String() {})
            Dim edx As Long = 0
            For bit = 0 To 31
                If BitsEdx(bit) <> "" AndAlso banderas.Contains(BitsEdx(bit)) Then edx = edx Or (1L << bit)
            Next
            Return edx.ToString("X8") & eax.ToString("X8")
        End Function

        Private Shared Function Valor(campos As Dictionary(Of String, String), clave As String) As Integer
            Dim numero As Integer
            If campos.ContainsKey(clave) Then Integer.TryParse(campos(clave), numero)
            Return numero
        End Function
    End Class

    ''' <summary>Only WMI's moniker is answered; any other object is not to be had here.</summary>
    Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
        If PathName IsNot Nothing AndAlso PathName.StartsWith("winmgmts:", StringComparison.OrdinalIgnoreCase) Then Return New Servicio
        Return Interaction.GetObject(PathName, [Class])
    End Function

End Module
