' Evaluates numeric checks and formatting on literal text, reporting any exception by message box
' and through cc.trampa.
Namespace fenroria
Public Class Class1
    Private Sub funcgenerica()
        Try
            IsNumeric("Texbox")
            ' Val reads no leading digits from "texbox", so it yields 0 and this formats to "0.0".
            Format(Val("texbox"), "###0.0")
            IIf((IsNumeric("TEXB")), 1, 0)
        Catch ex As Exception
            MsgBox(ex.Message + ex.TargetSite.ToString, , " Tributa")
            cc.trampa(1, ex.Message)
        End Try


    End Sub


  
End Class


End Namespace
