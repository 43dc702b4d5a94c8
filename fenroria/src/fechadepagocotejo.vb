' Shows the refund or payment part of a return for checking, validates the date, bank and
' account-type fields, and writes them back to efs before opening the signature form. Load picks
' the layout from efs.CantidadaReintBruto and efs.DeudaContributiva. When both are zero, the bank
' fields are cleared and hidden. A positive refund shows the read-only deposit group, and a
' positive debt shows the payment fields. suma recomputes the pending balance whenever the payment
' or bank boxes change focus. Button4_Click collects errors into flags and calls continuar, which
' saves through guarda, only when no flag is set.
Imports Garmebex
Imports System.Resources

Namespace fenroria
Public Class fechadepagocotejo

    ''' <summary>
    ''' Set by chekeodefecha when the entered payment date is out of range. Button4_Click treats it
    ''' as blocking and resets it only on the debt-without-payment path.
    ''' </summary>
    Dim errordefecha As Boolean = False

    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Fills headings and the date label, then copies the stored date and payment into the boxes
    ''' before choosing a layout. An exception shows a message and leaves the form open with
    ''' whatever was already set.
    ''' </summary>
    Private Sub Efile2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' clienteauasarse is appended to the caption, but a positive refund later replaces the
            ' caption outright.
            Text = Text & "  " & clienteauasarse

            Dim fechalimite As String = ""

            TextBox9.Text = heading(24) & " " & heading(23) & " " & heading(22) & " " & heading(29)

            TextBox14.Text = heading(28)


            ' Only the exact string "1" fills these boxes with heading text. Any other value hides
            ' them along with two link labels.
            If estadopersonalfinalano = "1" Then
                TextBox8.Text = heading(43) & " " & heading(59) & " " & heading(44) & " " & heading(45)
                TextBox15.Text = heading(46)

            Else

                TextBox15.Visible = False
                TextBox8.Visible = False
                LinkLabel2.Visible = False
                LinkLabel4.Visible = False

            End If

            ' fechalimite is only displayed. None of the checks below read it.
            fechalimite = f1.fechahuyDD_MM_YYYY

            Label13.Text = fechalimite

            TextBox12.Text = heading(4) & " " & heading(5)
            TextBox13.Text = heading(76) & " " & heading(74) & " " & heading(6) & " " & heading(83)

            textBox1.Text = efs.mess
            TextBox3.Text = efs.diaa
            TextBox2.Text = efs.pagoaefectuarElectr
            TextBox4.Text = efs.ano

            ' errorenforma counts how many of the two amounts are zero by Val, so blank or
            ' non-numeric text also counts as zero. A count of 2 means neither a refund nor a
            ' debt.
            Dim errorenforma As Integer = 0


            If Val(efs.CantidadaReintBruto) = 0 Then errorenforma = errorenforma + 1
            If Val(efs.DeudaContributiva) = 0 Then errorenforma = errorenforma + 1


            ' With nothing to refund or pay, the bank fields are blanked both on screen and in
            ' efs, so a later guarda stores empty account data.
            If errorenforma = 2 Then
                TextBox7.Text = ""
                efs.Numerodesucuenta = ""
                TextBox6.Text = ""
                efs.Numerodesucuenta = ""
                TextBox5.Text = ""
                efs.Numeroderuta = ""
                textBox93.Text = ""
                efs.cuentaANOMBREDE = ""
                textBox94.Text = ""
                efs.cuentaANOMBREDEY = ""
                groupBox2.Visible = False
                checkBox1.Visible = False
                checkBox2.Visible = False
                Monto.Visible = False
                label127.Visible = False
                label98.Visible = False
                label101.Visible = False
                label102.Visible = False
                Label14.Visible = False
                label88.Visible = False
                Label8.Visible = False
                Label9.Visible = False
                Label11.Visible = False
                Label10.Visible = False
                Label18.Visible = False
                Label19.Visible = False
                Label20.Visible = False
                Label21.Visible = False
                Label17.Visible = False
                label126.Visible = False
                textBox1.Visible = False
                TextBox2.Visible = False
                TextBox3.Visible = False
                TextBox4.Visible = False
                TextBox5.Visible = False
                TextBox6.Visible = False
                TextBox7.Visible = False
                TextBox5.Visible = False
                TextBox8.Visible = False
                TextBox9.Visible = False
                textBox93.Visible = False
                textBox94.Visible = False
                TextBox10.Visible = False
                TextBox11.Visible = False


            End If

            ' A positive refund shows the deposit group with the stored account data copied in and
            ' made read-only.
            If Val(efs.CantidadaReintBruto) > 0 Then
                groupBox2.Visible = True
                Text = "COTEJO DE REINTEGRO Y DATA"
                Label14.Text = "TOTAL REINTEGRO"
                Label17.Left = Label17.Left + 40
                Label17.Text = efs.CantidadaReintNeto
                TextBox7.Text = efs.Numerodesucuenta
                TextBox6.Text = efs.Numerodesucuenta
                TextBox5.Text = efs.Numeroderuta
                textBox93.Text = efs.cuentaANOMBREDE
                textBox94.Text = efs.cuentaANOMBREDEY
                ' An empty stored account number offers only radioButton1. A non-empty one offers
                ' only radioButton2. guarda maps them to ComoReintegra 2 and 1 respectively.
                If efs.Numerodesucuenta = "" Then
                    radioButton1.Visible = True
                    radioButton1.Checked = True
                    radioButton2.Visible = False
                Else
                    radioButton2.Visible = True
                    radioButton2.Checked = True
                    radioButton1.Visible = False
                End If


                ' "1" ticks checkBox1 and "2" ticks checkBox2. Any other value leaves both clear.
                If efs.TipocuentaCheke1aorro2 = "1" Then checkBox1.Checked = True
                If efs.TipocuentaCheke1aorro2 = "2" Then checkBox2.Checked = True


                ' The pending balance is blanked in the refund layout. suma also blanks the stored
                ' balance whenever DeudaContributiva is zero.
                Label20.Text = ""
                efs.BalancependdePago = ""
                groupBox2.Visible = True

                TextBox7.Visible = True
                TextBox5.ReadOnly = True
                TextBox7.ReadOnly = True
                TextBox8.ReadOnly = True
                TextBox9.ReadOnly = True
                TextBox11.ReadOnly = True
                TextBox10.ReadOnly = True
                textBox93.ReadOnly = True
                textBox94.ReadOnly = True

                checkBox1.Visible = True
                checkBox2.Visible = True
                label127.Visible = True
                label98.Visible = True
                label101.Visible = True
                Monto.Visible = False
                Label14.Visible = False
                label88.Visible = False
                Label8.Visible = False
                Label9.Visible = False
                Label11.Visible = False
                Label10.Visible = False
                Label18.Visible = False
                Label19.Visible = False
                Label20.Visible = False
                Label21.Visible = False
                Label17.Visible = False
                label126.Visible = False
                textBox1.Visible = False
                TextBox2.Visible = False
                TextBox3.Visible = False
                TextBox4.Visible = False
                TextBox6.Visible = False
            End If


            ' A positive debt shows Button1 and puts the debt in Label17, which suma later reads
            ' as its base amount.
            If Val(efs.DeudaContributiva) > 0 Then
                Button1.Visible = True
                Label17.Text = efs.DeudaContributiva

                TextBox2.Text = efs.pagoaefectuarElectr
                Label20.Text = efs.BalancependdePago
                ' Each Val result is rounded to a whole number when stored in the Long. For
                ' example, interest "12.6" plus surcharges "5" shows as "Recargos 18".
                Dim recarge As Long = 0
                recarge = Val(efs.Intereses)
                recarge = recarge + Val(efs.Recargoypenalis)
                Label21.Text = "Recargos " & Convert.ToString(recarge)


                If efs.TipocuentaCheke1aorro2 = "1" Then checkBox1.Checked = True
                If efs.TipocuentaCheke1aorro2 = "2" Then checkBox2.Checked = True
                TextBox7.Text = efs.Numerodesucuenta
                TextBox6.Text = efs.Numerodesucuenta
                TextBox5.Text = efs.Numeroderuta
                textBox93.Text = efs.cuentaANOMBREDE
                textBox94.Text = efs.cuentaANOMBREDEY

                ' Unlike the refund layout, the group stays hidden here while the account-type
                ' boxes and both name boxes stay editable.
                groupBox2.Visible = False
                checkBox1.Enabled = True
                checkBox2.Enabled = True
                textBox94.ReadOnly = False
                textBox93.ReadOnly = False

            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Tributa ")
        End Try
    End Sub

    Private Sub linkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Both cc filters run when leaving the month box. Unlike TextBox4_Leave, no date check
    ''' follows.
    ''' </summary>
    Private Sub textBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox1.Leave
        textBox1.Text = cc.quitacaraEspeYslashehparanombres(textBox1.Text)
        textBox1.Text = cc.quitaletras(textBox1.Text)
    End Sub

    Private Sub textBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textBox1.TextChanged

    End Sub

    ''' <summary>
    ''' The date is re-checked only when TextBox2 holds a positive payment, since a date is required
    ''' only with a payment.
    ''' </summary>
    Private Sub TextBox4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Leave
        TextBox4.Text = cc.quitacaraEspeYslashehparanombres(TextBox4.Text)
        TextBox4.Text = cc.quitaletras(TextBox4.Text)
        If Val(TextBox2.Text) > 0 Then chekeodefecha()
    End Sub

    ''' <summary>
    ''' Normalizes month then day through f1; the day check takes the already normalized month, so
    ''' the order matters. If f1 throws before the reset, errordefecha keeps its previous value.
    ''' </summary>
    Private Sub chekeodefecha()
        Try


            textBox1.Text = f1.verifMes(textBox1.Text)
            TextBox3.Text = f1.verifDia(TextBox3.Text, textBox1.Text)
            errordefecha = False
            Dim añosigueinte As Integer = 0

            ' The limit uses Ano rather than the year typed in TextBox4. A blank Ano gives
            ' añosigueinte 1 through Val.
            añosigueinte = Val(Ano) + 1

            ' fechatope comes from f1.Fecha_trae_mayor given today's date and a fixed month and
            ' day in the following year.
            Dim fechatope As String = f1.Fecha_trae_mayor(f1.fechahuy, "4/16/" & añosigueinte.ToString)
            Dim errorfecha As Boolean = False
            ' The entered date is passed as month-day-year joined by hyphens. A True result means
            ' it is accepted. False sets errordefecha and prompts the user.
            errorfecha = f1.Enrangoactivo(f1.fechahuy, fechatope, textBox1.Text & "-" & TextBox3.Text & "-" & TextBox4.Text)
            If errorfecha = True Then


            Else
                errordefecha = True
                MsgBox("Favor entrar Fecha Valida", MsgBoxStyle.OkOnly, "Tributa ")


            End If


            ' One hard-coded value of today's date also marks the date as bad, whatever was
            ' entered.
            Dim hoyfechadedia As String = f1.fechahuy
            If hoyfechadedia = "4/16/2015" Then errordefecha = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Tributa ")
        End Try
    End Sub

    ''' <summary>
    ''' suma runs before the date check, so a payment larger than the amount owed is capped before
    ''' chekeodefecha tests it.
    ''' </summary>
    Private Sub TextBox2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.Leave
        suma()
        If Val(TextBox2.Text) > 0 Then chekeodefecha()
    End Sub

    Private Sub label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The signature form opens in the same MDI parent. This form closes on success and also after
    ''' any error message other than a failed save, which keeps it open.
    ''' </summary>
    Private Sub continuar()
        Try
            ' guarda has already shown its own message on failure, so returning here keeps the
            ' form open without a second message.
            If Not guarda() Then Exit Sub

            Dim fi As New firmaelectronica
            fi.MdiParent = Me.MdiParent
            fi.Show()
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Tributa ")
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Checks run in two branches keyed on DeudaContributiva. Each check sets a flag instead of
    ''' returning, so every problem found is marked red and messaged in one pass, and continuar runs
    ''' only if no flag ends set.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' suma runs first so the balance and any capped payment are current before anything is
        ' compared.
        suma()
        Dim iterrorenACH As Boolean = False
        Dim ITERROR As Boolean = False


        Dim ITERRORENFORMASDEPAGO As Boolean = False

        Dim itcontrolitem As Integer = 0
        itcontrolitem = 0

        ' With no debt and a positive net refund, a method must be chosen. radioButton2 is the
        ' option that requires matching bank entries.
        If Val(efs.DeudaContributiva) = 0 Then
            If radioButton1.Checked = True Then itcontrolitem = itcontrolitem + 1
            If radioButton2.Checked = True Then itcontrolitem = itcontrolitem + 1
            If Val(efs.CantidadaReintNeto) > 0 Then
                If itcontrolitem = 0 Then
                    ITERRORENFORMASDEPAGO = True
                    MsgBox("FAVOR ESCOGER FORMA EN QUE DESEA RECIBIR EL REINTEGRO," & vbCrLf & " CHEQUE POR CORREO O DEPOSITO DIRECTO")
                End If


                If radioButton2.Checked = True Then

                    ' The account-versus-route comparison is repeated with two more length guards
                    ' below. One equal pair can therefore raise up to three identical messages.
                    If TextBox7.Text = TextBox5.Text Then
                        TextBox5.BackColor = Color.Red : TextBox7.BackColor = Color.Red
                        If TextBox7.Text.Length > 1 Then

                            MsgBox("Numero de cuenta y ruta no pueden ser iguales")
                            ITERROR = True
                        End If
                    End If

                    ' TextBox6 holds the account number typed a second time, and it must match
                    ' TextBox7 exactly. One empty box and one filled box also fails.
                    If TextBox7.Text = TextBox6.Text Then
                        TextBox7.BackColor = Color.White
                    Else
                        TextBox7.BackColor = Color.Red
                        ITERROR = True
                        MsgBox("Numero de cuenta no concuerda")
                    End If
                    If TextBox5.Text = "" Then
                        MsgBox("Numero de Ruta no concuerda")
                        ITERROR = True
                    End If


                    If TextBox5.Text.Length > 1 Then
                        If TextBox7.Text = TextBox5.Text Then
                            TextBox5.BackColor = Color.Red : TextBox7.BackColor = Color.Red
                            MsgBox("Numero de cuenta y ruta no pueden ser iguales")
                            ITERROR = True
                        Else
                            TextBox7.BackColor = Color.White
                            TextBox5.BackColor = Color.White
                        End If


                    End If


                    If TextBox7.Text.Length > 1 Then

                        If TextBox7.Text = TextBox5.Text Then
                            TextBox5.BackColor = Color.Red : TextBox7.BackColor = Color.Red
                            ITERROR = True
                            MsgBox("Numero de cuenta y ruta no pueden ser iguales")
                        Else
                            TextBox7.BackColor = Color.White
                            TextBox5.BackColor = Color.White

                        End If
                    End If


                    ' Only the first account-holder name is required. textBox94 is optional.
                    If textBox93.Text = "" Then ITERROR = True : textBox93.BackColor = Color.Red

                Else

                    ' Without radioButton2, TextBox12 must be non-empty. Load fills it with
                    ' heading text.
                    If TextBox12.Text = "" Then
                        ITERROR = True : TextBox12.BackColor = Color.Red

                    End If


                End If


            End If
        End If

        ' With a debt and a positive payment, the ACH answer, the date, the bank fields and one
        ' account type are all required. With a debt but no payment, every payment field must be
        ' empty instead.
        If Val(efs.DeudaContributiva) > 0 Then         'verifica numero de cuenta
            If Val(TextBox2.Text) > 0 Then

                ' No ACH answer yet opens the authorization form and blocks this attempt. The user
                ' has to press Button4 again after answering there.
                If efs.AprobacionACH1sy2no0noescojido = "" Then
                    iterrorenACH = True
                    Dim achf As New FormAUTORISAPAGOach
                    achf.MdiParent = Me.MdiParent
                    achf.Show()

                Else
                    iterrorenACH = False
                End If

                ' The value "0" counts as a refusal, which a return with a payment may not have.
                If efs.AprobacionACH1sy2no0noescojido = "0" Then
                    ITERROR = True
                    MsgBox("Planilla con pago no puede NEGAR ACH ")
                End If

                ' This sets errordefecha, which is read after both branches.
                chekeodefecha()
                If TextBox7.Text = "" Then
                    ITERROR = True : TextBox7.BackColor = Color.Red
                End If
                If TextBox5.Text = "" Then
                    ITERROR = True : TextBox5.BackColor = Color.Red
                End If
                If textBox93.Text = "" Then ITERROR = True : textBox93.BackColor = Color.Red

                ' This is the same rule as in the refund branch, with the length guard joined by
                ' AndAlso so short or empty equal values pass.
                If TextBox7.Text = TextBox5.Text AndAlso TextBox7.Text.Length > 1 Then
                    TextBox5.BackColor = Color.Red : TextBox7.BackColor = Color.Red
                    MsgBox("Numero de cuenta y ruta no pueden ser iguales")
                    ITERROR = True

                End If


                If TextBox7.Text = TextBox6.Text Then
                    TextBox7.BackColor = Color.White
                Else
                    TextBox7.BackColor = Color.Red
                    ITERROR = True
                    MsgBox("Numero de cuenta no concuerda")
                End If
                If TextBox5.Text = "" Then
                    MsgBox("Numero de Ruta no concuerda")
                    ITERROR = True

                End If


                If TextBox5.Text.Length > 1 Then
                    If TextBox7.Text = TextBox5.Text Then
                        TextBox5.BackColor = Color.Red : TextBox7.BackColor = Color.Red
                        MsgBox("Numero de cuenta y ruta no pueden ser iguales")
                        ITERROR = True
                    Else
                        TextBox7.BackColor = Color.White
                        TextBox5.BackColor = Color.White
                    End If
                End If

                If TextBox7.Text.Length > 1 Then
                    If TextBox7.Text = TextBox5.Text Then
                        TextBox5.BackColor = Color.Red : TextBox7.BackColor = Color.Red
                        ITERROR = True
                        MsgBox("Numero de cuenta y ruta no pueden ser iguales")
                    Else
                        TextBox7.BackColor = Color.White
                        TextBox5.BackColor = Color.White
                    End If
                End If

                ' One account type must be ticked. The CheckedChanged handlers keep at most one
                ' ticked, so the count is normally 0 or 1.
                itcontrolitem = 0
                If checkBox1.Checked = True Then itcontrolitem = itcontrolitem + 1
                If checkBox2.Checked = True Then itcontrolitem = itcontrolitem + 1
                If itcontrolitem = 0 Then
                    ITERRORENFORMASDEPAGO = True
                    MsgBox("Favor escojer Tipo de Cuenta Ir a planilla.")
                End If

            Else
                ' With no payment, any text left in the date or bank boxes is an error. Each
                ' non-empty box turns red and one combined message follows.
                Dim iterrorsinpago As Boolean = False

                If textBox1.Text.Length > 0 Then
                    textBox1.BackColor = Color.Red
                    iterrorsinpago = True
                    ITERROR = True
                Else
                    textBox1.BackColor = Color.White
                End If



                If TextBox3.Text.Length > 0 Then
                    TextBox3.BackColor = Color.Red
                    iterrorsinpago = True
                    ITERROR = True

                Else
                    TextBox3.BackColor = Color.White
                End If



                If TextBox4.Text.Length > 0 Then
                    TextBox4.BackColor = Color.Red
                    iterrorsinpago = True
                    ITERROR = True

                Else
                    TextBox4.BackColor = Color.White
                End If

                If TextBox7.Text.Length > 0 Then
                    TextBox7.BackColor = Color.Red
                    iterrorsinpago = True
                    ITERROR = True

                Else
                    TextBox7.BackColor = Color.White
                End If


                If TextBox6.Text.Length > 0 Then
                    TextBox6.BackColor = Color.Red
                    iterrorsinpago = True
                    ITERROR = True

                Else
                    TextBox6.BackColor = Color.White
                End If
                If TextBox5.Text.Length > 0 Then
                    TextBox5.BackColor = Color.Red
                    iterrorsinpago = True
                    ITERROR = True

                Else
                    TextBox5.BackColor = Color.White
                End If

                If textBox93.Text.Length > 0 Then
                    textBox93.BackColor = Color.Red
                    iterrorsinpago = True
                    ITERROR = True

                Else
                    textBox93.BackColor = Color.White
                End If

                If textBox94.Text.Length > 0 Then
                    textBox94.BackColor = Color.Red
                    iterrorsinpago = True
                    ITERROR = True

                Else
                    textBox94.BackColor = Color.White
                End If

                If iterrorsinpago = True Then MsgBox("Planilla sin pago no puede tener data en cuenta ruta nombre")


                ' The stored payment date and the date error are reset, since a return without a
                ' payment has no date to check.
                efs.fechapagoarealisar = ""
                errordefecha = False

                itcontrolitem = 0
                If checkBox1.Checked = True Then itcontrolitem = itcontrolitem + 1
                If checkBox2.Checked = True Then itcontrolitem = itcontrolitem + 1


                ' A ticked account type is rejected as well when there is no payment.
                If itcontrolitem > 0 Then

                    ITERRORENFORMASDEPAGO = True
                    MsgBox("Planilla sin pago no puede tener TIPO DE CUENTA:")
                End If
            End If

        End If

        ' The ACH form was already opened above. This step only blocks continuing and reports it.
        If iterrorenACH = True Then
            ITERRORENFORMASDEPAGO = True
            MsgBox("ERROR ACH ")
        End If

        If ITERROR = True Then
            MsgBox("ERROR VERIFICAR CAMPOS ROSADOS ")
        End If




        ' When no date check ran during this click, errordefecha may still hold a value set
        ' earlier by a Leave handler.
        If errordefecha = True Then ITERRORENFORMASDEPAGO = True


        If ITERROR = True Then ITERRORENFORMASDEPAGO = True

        If ITERRORENFORMASDEPAGO = False Then continuar()

    End Sub

    ''' <summary>
    ''' Together with checkBox2_CheckedChanged, this makes the two boxes act like a radio pair.
    ''' Unticking one does not tick the other.
    ''' </summary>
    Private Sub checkBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBox1.CheckedChanged
        If checkBox1.Checked = True Then checkBox2.Checked = False
    End Sub

    Private Sub checkBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBox2.CheckedChanged
        If checkBox2.Checked = True Then checkBox1.Checked = False
    End Sub

    ''' <summary>
    ''' Letters are stripped, then the route passes through pueblos.numeroruta before the balance is
    ''' recomputed. Exceptions are only shown in a message.
    ''' </summary>
    Private Sub TextBox5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Leave
        Try
            TextBox5.Text = cc.quitaletras(TextBox5.Text)
            TextBox5.Text = pueblos.numeroruta(TextBox5.Text)
            suma()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Tributa ")

        End Try
    End Sub

    ''' <summary>
    ''' Spaces are removed before the cc filters. TextBox6_Leave applies the same steps, so both
    ''' account entries compare equal despite different spacing.
    ''' </summary>
    Private Sub TextBox7_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.Leave
        Try
            TextBox7.Text = TextBox7.Text.Replace(" ", "")
            TextBox7.Text = cc.quitacaraEspeYslashehparanombres(TextBox7.Text)
            TextBox7.Text = cc.quitaletras(TextBox7.Text)
            suma()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Tributa ")

        End Try
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' Saves without validating or opening the next form. guarda's result is ignored here.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        guarda()
    End Sub

    ''' <summary>
    ''' True when the return data was saved; on an error it shows the message and gives False.
    ''' </summary>
    Private Function guarda() As Boolean
        Try


            Dim defechagreveller As String = ""

            ' If neither radio button is checked, ComoReintegra keeps whatever value it already
            ' had.
            If radioButton1.Checked = True Then
                efs.ComoReintegra = 2
            End If
            If radioButton2.Checked = True Then
                efs.ComoReintegra = 1
            End If


            efs.mess = textBox1.Text
            efs.diaa = TextBox3.Text
            efs.ano = TextBox4.Text

            efs.pagoaefectuarElectr = TextBox2.Text
            efs.Numerodesucuenta = TextBox7.Text
            efs.Numeroderuta = TextBox5.Text
            efs.cuentaANOMBREDE = textBox93.Text
            efs.cuentaANOMBREDEY = textBox94.Text

            efs.BalancependdePago = Label20.Text
            If checkBox1.Checked = True Then efs.TipocuentaCheke1aorro2 = "1"
            If checkBox2.Checked = True Then efs.TipocuentaCheke1aorro2 = "2"

            ' The saved date is year-month-day, with year and month left-padded to two digits but
            ' not the day. For example, year "24", month "5", day "7" gives "24-05-7". All three
            ' blank gives "00-00-", which is cleared.
            If Val(TextBox2.Text) > 0 Then
                efs.fechapagoarealisar = TextBox4.Text.PadLeft(2, "0"c) & "-" & textBox1.Text.PadLeft(2, "0"c) & "-" & TextBox3.Text
                If efs.fechapagoarealisar = "00-00-" Then
                    efs.fechapagoarealisar = ""
                End If

            Else
                ' Without a payment, the stored date is kept unless it is the empty pattern. The
                ' zero-payment block below then clears it anyway.
                If efs.fechapagoarealisar = "00-00-" Then
                    efs.fechapagoarealisar = ""
                End If

            End If


            efs.mess = textBox1.Text
            efs.diaa = TextBox3.Text
            efs.ano = TextBox4.Text

            ' A zero or blank payment wipes the date in efs, matching the no-payment rule in
            ' Button4_Click.
            If Val(TextBox2.Text) = 0 Then
                efs.fechapagoarealisar = ""
                efs.mess = ""
                efs.diaa = ""
                efs.ano = ""

            End If

            ' Any exception from efs.guarda is caught below and turns into False.
            efs.guarda()
            Return True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Tributa ")
            Return False

        End Try
    End Function


    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

    End Sub

    ''' <summary>
    ''' Clearing the payment and recomputing shows the full amount owed as pending.
    ''' </summary>
    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TextBox2.Text = ""
        suma()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The same cleanup as TextBox7_Leave, so the re-entered account is compared on equal terms.
    ''' </summary>
    Private Sub TextBox6_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.Leave
        TextBox6.Text = TextBox6.Text.Replace(" ", "")
        TextBox6.Text = cc.quitacaraEspeYslashehparanombres(TextBox6.Text)
        TextBox6.Text = cc.quitaletras(TextBox6.Text)
        suma()
    End Sub

    Private Sub TextBox2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Enter
        suma()
    End Sub
    ''' <summary>
    ''' Pending balance is Label17 (commas removed) plus Intereses and Recargoypenalis, minus
    ''' TextBox2, floored at zero. Example: "1,200", 30 and 20 make 1250. A payment of 1500 goes
    ''' below zero, so TextBox2 becomes 1250 and the balance shows 0.
    ''' </summary>
    Private Sub suma()
        Try
            Dim aaa As Long = 0

            Dim c1 As Long = 0
            Dim c2 As Long = 0

            Dim iinteres As Integer


            ' The Integer is used only to test the debt for zero. A debt beyond Integer range
            ' overflows and the Catch shows the message. A zero or non-numeric debt clears the
            ' stored balance and leaves the labels unchanged.
            iinteres = Val(efs.DeudaContributiva)

            If iinteres = 0 Then

                efs.BalancependdePago = ""
                Exit Sub
            End If


            ' When Label17 is not numeric, nothing is recomputed and the stored balance keeps its
            ' last value.
            If IsNumeric(Label17.Text) Then

                c1 = Val(Label17.Text.Replace(",", ""))
                c2 = Val(efs.Intereses)
                c2 = c2 + Val(efs.Recargoypenalis)
                Label21.Text = "Recargos " & Convert.ToString(c2)

                c1 = c1 + c2

                aaa = c1

                ' c1 is a Long, so cents in the payment are rounded away. A payment of 100.6
                ' against 1250 leaves 1149. An overpayment is capped to the total rather than
                ' rejected.
                c1 = c1 - Val(TextBox2.Text)
                If c1 < 0 Then
                    TextBox2.Text = Convert.ToString(aaa) : c1 = 0
                End If

                Label20.Text = Convert.ToString(c1)
                efs.BalancependdePago = Label20.Text
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Tributa ")

        End Try

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    ''' <summary>
    ''' The name boxes lose digits instead of letters. Only textBox93 also recomputes the balance.
    ''' </summary>
    Private Sub textBox93_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textBox93.Leave
        textBox93.Text = cc.quitacaraEspeYslashehparanombres(textBox93.Text)
        textBox93.Text = cc.quitarnumeros(textBox93.Text)
        suma()
    End Sub




    Private Sub textBox94_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBox94.Leave
        textBox94.Text = cc.quitacaraEspeYslashehparanombres(textBox94.Text)
        textBox94.Text = cc.quitarnumeros(textBox94.Text)
    End Sub

    ''' <summary>
    ''' The day box is filtered, but unlike the year box it does not trigger the date check.
    ''' </summary>
    Private Sub TextBox3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Leave
        TextBox3.Text = cc.quitacaraEspeYslashehparanombres(TextBox3.Text)
        TextBox3.Text = cc.quitaletras(TextBox3.Text)
    End Sub


    ''' <summary>
    ''' Toggling the refund method recomputes the balance. With no debt, suma only clears the stored
    ''' balance.
    ''' </summary>
    Private Sub radioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioButton1.CheckedChanged
        suma()
    End Sub


    ''' <summary>
    ''' Opens the ACH authorization form on demand. Load shows this button only when there is a
    ''' debt.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim achf As New FormAUTORISAPAGOach
        achf.MdiParent = Me.MdiParent
        achf.Show()

    End Sub
End Class
End Namespace
