' Part of the Excel stand-in (see Excel.vb), compiled into PridaVik: the program releases its Excel
' objects with Marshal.ReleaseComObject, which Mono refuses for objects that are not COM objects.
' This Marshal, found before System.Runtime.InteropServices' own, lets go of the stand-in's
' objects and hands any other object on.
Public NotInheritable Class Marshal

    Private Sub New()
    End Sub

    Public Shared Function ReleaseComObject(o As Object) As Integer
        If o.GetType().Namespace = "Microsoft.Office.Interop.Excel" Then Return 0
        Return Runtime.InteropServices.Marshal.ReleaseComObject(o)
    End Function

End Class
