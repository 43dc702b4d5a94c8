Namespace fenroria
''' <summary>
''' Runs numeric checks and formatting on fixed sample strings, showing any exception before passing
''' it to cc.trampa.
''' </summary>
Public Class Class1Vbsuport

    Private Sub funcgenerica()
        Try
            IsNumeric("Texbox")
            ' Val finds no leading digits in "texbox" and returns 0, which this pattern formats as
            ' "0.0".
            Format(Val("texbox"), "###0.0")
            IIf(IsNumeric("TEXB"), 1, 0)

        Catch vg As Exception
            MsgBox(vg.Message + vg.TargetSite.ToString, , " Tributa")

            cc.trampa(1, vg.Message)

        End Try
    End Sub

End Class
End Namespace
