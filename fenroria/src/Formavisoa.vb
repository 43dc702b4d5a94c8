Namespace fenroria
''' <summary>
''' The notice that Formadreesstandar shows instead of Efile1 when the long form (Queacerdespues 14)
''' is to be filed and this copy is not activated (datasalidasyactivadoLth False). It only tells the
''' user so: it opens no other screen and changes no setting.
''' </summary>
Public Class Formavisoa

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
End Namespace
