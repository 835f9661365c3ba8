Imports System.Reflection

''' <summary>
''' Answers the message boxes that the code under test shows, as a user would, and keeps their
''' texts. It works inside the message box's own modal loop, on the test's thread.
''' </summary>
Public NotInheritable Class Dialogos
    Implements IDisposable

    Private ReadOnly reloj As New Timer With {.Interval = 50}
    Public ReadOnly Textos As New List(Of String)
    Public Property Respuesta As DialogResult = DialogResult.OK

    Public Sub New()
        AddHandler reloj.Tick, AddressOf Revisar
        reloj.Start()
    End Sub

    Private Sub Revisar(sender As Object, e As EventArgs)
        For Each abierto In Application.OpenForms.Cast(Of Form)().ToList()
            If abierto.GetType().Name = "MessageBoxForm" AndAlso abierto.Visible Then
                Dim campo = abierto.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Textos.Add(CStr(campo.GetValue(abierto)))
                abierto.DialogResult = Respuesta
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Dispose()
    End Sub
End Class

''' <summary>What a user does with the mouse, for controls whose form is not on screen.</summary>
Public Module Usuario

    Public Sub Clic(control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

End Module
