Namespace fenroria
''' <summary>
''' Chooses the next step after the signature, and after a registration (efile25's OK): register the
''' taxpayer's user with the agency (efile25) or go on to log in and send the return (Efile4).
''' </summary>
Public Class Formescojerregistroocontinuar

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim registro As New efile25
        registro.MdiParent = Me.MdiParent
        registro.Show()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim envio As New Efile4
        envio.MdiParent = Me.MdiParent
        envio.Show()
        Me.Close()
    End Sub

End Class
End Namespace
