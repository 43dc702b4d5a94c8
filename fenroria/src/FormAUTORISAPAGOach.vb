Namespace fenroria
''' <summary>
''' The taxpayer's authorization of the electronic payment (ACH debit of the account entered in
''' fechadepagocotejo). The answer goes to efs.AprobacionACH1sy2no0noescojido: "1" authorized, "0"
''' denied, the value fechadepagocotejo refuses for a return with a payment. Closed without an
''' answer it stays "", and CONTINUAR there asks again.
''' </summary>
Public Class FormAUTORISAPAGOach

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        efs.AprobacionACH1sy2no0noescojido = "1"
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        efs.AprobacionACH1sy2no0noescojido = "0"
        Me.Close()
    End Sub

End Class
End Namespace
