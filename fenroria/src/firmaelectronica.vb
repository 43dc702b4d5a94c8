Namespace fenroria
''' <summary>
''' The electronic signature, after the payment data of fechadepagocotejo: the taxpayer named in
''' heading declares the return true and signs it, and goes on to choose between registering a user
''' and sending (Formescojerregistroocontinuar). CANCELAR closes without going on.
''' </summary>
Public Class firmaelectronica

    Private Sub firmaelectronica_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label2.Text = heading(24) & " " & heading(23) & " " & heading(22) & " " & heading(29) & "   " & heading(28)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim escoje As New Formescojerregistroocontinuar
        escoje.MdiParent = Me.MdiParent
        escoje.Show()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
End Namespace
