' Lists the non-empty strings of porqu when the form loads, and the link shows each listed string
' in turn in a message box.
Namespace fenroria
Public Class Formerrorotcuali
    Public porqu() As String

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim y As Integer = 0
        ' An empty list gives y = -1, so no message appears.
        y = ListBox1.Items.Count - 1
        For j As Integer = 0 To y
            MsgBox(ListBox1.Items.Item(j).ToString)
        Next
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

    Private Sub Formerrornot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Callers must set porqu before showing the form, since For Each over Nothing throws.
        For Each item As String In Me.porqu
            If item = "" Then
            Else
                ListBox1.Items.Add(item)
            End If
        Next
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
End Namespace
