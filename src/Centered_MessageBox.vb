''' <summary>
''' Centres over its owner the message box shown inside its Using block: the delegate posted to
''' the owner runs once the box is open, and moves every open form other than the owner.
''' </summary>
Public Class Centered_MessageBox
    Implements IDisposable

    Private Dueno As Form

    Public Sub New(owner As Form)
        Dueno = owner
        owner.BeginInvoke(New MethodInvoker(AddressOf Centra))
    End Sub

    Private Sub Centra()

        Dim Caja As Form

        For Each Caja In Application.OpenForms
            If Caja IsNot Dueno Then
                Caja.Location = New Point(Dueno.Left + (Dueno.Width - Caja.Width) \ 2, Dueno.Top + (Dueno.Height - Caja.Height) \ 2)
            End If
        Next

    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

End Class
