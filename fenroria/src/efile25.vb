Imports automlib
Imports GarveMex
Imports System.ComponentModel

Namespace fenroria

Public Class efile25
    ''' <summary>
    ''' respoT and respo hold the last reply from the WebReferenceTest service and the
    ''' pr.gobierno.hacienda.hws service respectively; worker_DoWork replaces both with fresh
    ''' objects at the start of every run, and its Catch block reads their ResponseCode.
    ''' </summary>
    Private WithEvents respoT As New WebReferenceTest.Response
    Private WithEvents respo As New pr.gobierno.hacienda.hws.Response

    ''' <summary>
    ''' Selects which registration worker_DoWork sends: Button3 sets 0 for the plain registration
    ''' with prior-year amounts, and Button5 sets 1 for the PIN registration. It must be set before
    ''' RunWorkerAsync, because DoWork reads it on the background thread.
    ''' </summary>
    Dim ConPinuno As Integer = 0
    ''' <summary>
    ''' Elapsed-time clock for a running request. It ticks once a second after efile25_Load sets
    ''' Interval, and it is stopped either by Timer_Tick at the time limit or by
    ''' worker_RunWorkerCompleted.
    ''' </summary>
    Private WithEvents Timer As New Timer
    Dim EventHandlerList As New ArrayList()
    Dim mmmmmm1 As String
    ''' <summary>
    ''' tSecond and tMinute are the two-digit text pieces shown in Label12; i1 counts seconds within
    ''' the minute and i2 counts minutes.
    ''' </summary>
    Dim tSecond As String = ""
    Dim tMinute As String = ""
    Dim i1, i2 As Integer


    Private Sub efile25_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ReportProgress throws unless WorkerReportsProgress is true, and the CancelAsync in
        ' Button1_Click throws unless WorkerSupportsCancellation is true, so both flags must be
        ' set before the worker is first used.
        worker.WorkerReportsProgress = True
        worker.WorkerSupportsCancellation = True

        Button9.Visible = False
        Timer.Interval = 1000

        ' Refills the fields from the values efs holds, which efile25_FormClosing writes back and
        ' stores with efs.guarda().
        textBox1.Text = efs.Nombreusuario
        textBox2.Text = efs.Contrasena
        textBox3.Text = efs.Contrasena2
        TextBox7.Text = efs.Pinfamoso
        TextBox8.Text = efs.Deternmianoprev
        TextBox9.Text = efs.Reintegroprevio

        ' Only the value "1" checks the box; any other value leaves it in its unchecked designer
        ' state.
        If efs.DATAD6 = "1" Then CheckBox1.Checked = True

    End Sub




    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Opens the next form as a child of the same MDI parent before this one closes; closing
        ' still runs efile25_FormClosing, so the current field values are stored.
        Dim Formescojerregistroocontinuar0 As New Formescojerregistroocontinuar
        Formescojerregistroocontinuar0.MdiParent = Me.MdiParent
        Formescojerregistroocontinuar0.Show()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' These are cleared before Close, but efile25_FormClosing then runs and assigns
        ' Contrasena2 again from textBox3, so only USUARIO and PALABRA_CLAVE stay empty.
        efs.USUARIO = ""
        efs.PALABRA_CLAVE = ""
        efs.Contrasena2 = ""

        ' CancelAsync only sets CancellationPending, and worker_DoWork never reads it, so a
        ' web-service call already in flight still runs to its end.
        worker.CancelAsync()

        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            ' Every check runs even after one fails, so the user sees one message for each missing
            ' field and nothing is sent.
            Dim todasuma As Boolean = True
            If textBox2.Text = "" Then
                MsgBox("No Palabra clave.")
                todasuma = False
            End If


            If TextBox8.Text = "" Then
                MsgBox("Falta CONTRIBUCION ANO PREVIO.")
                todasuma = False
            End If

            ' The refund amount is required only when the refund box is checked; TextBox9_Leave
            ' checks the box automatically when an amount is typed.
            If CheckBox1.Checked Then
                If TextBox9.Text = "" Then
                    MsgBox("Falta REINTEGRO ANO PREVIO.")
                    todasuma = False
                End If
            End If


            If todasuma Then
                TextBox4.Text = "Esperando."

                efs.USUARIO = textBox1.Text
                efs.PALABRA_CLAVE = textBox2.Text

                ' Hiding the other send button keeps the user from starting a second run while the
                ' worker is busy, since RunWorkerAsync throws InvalidOperationException on a busy
                ' BackgroundWorker.
                Button5.Visible = False

                ConPinuno = 0

                Timer.Start()

                progress.Visible = True
                progress.Maximum = 100
                progress.Value = 0
                ' Returns at once; the web-service call happens in worker_DoWork, and the results
                ' appear through worker_RunWorkerCompleted.
                worker.RunWorkerAsync()


            End If
        Catch ex As Exception
            cc.trampa(1, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the confirmation PDF from the mensage values left by the last successful registration
    ''' and hands it to Acrobat Reader. With ii = 1 it passes " /p " before the file name so the
    ''' reader prints it; with ii = 2 it passes the bare name so the file is only opened.
    ''' </summary>
    Private Sub mandaaimprimir(ByVal ii As Integer)


        Try
            Dim mand As New TributaLib.ClassPdfConfirmacEfile
            mand.Direcion_Generar_pdf = cc.DirecionDataI
            mand.Vercionestudiantyl = True

            mand.Servidor = Servidor
            mand.Clientid = clienteauasarse


            mand.Mensage = mensage1
            mand.Mensage2 = mensage2

            ' The third message line is the receipt number from the service followed by mmmmmm1.
            mand.Mensage3 = mensage3 + mmmmmm1

            Dim Respp As Boolean = False

            mand.Direcion_Generar_pdf = ""

            Dim respu As String = ""


            ' A False result is the case the message below attributes to the PDF being held open
            ' in the reader; no program is launched then.
            Respp = mand.Eflieconfirmado(heading, 2)

            If Respp Then
                Dim execu As String = "AcroRd32.exe"
                If ii = 2 Then respu = mand.pdf_generado
                If ii = 1 Then respu = " /p " + mand.pdf_generado

                Dim lala As New lasador_de_programas(execu, respu, True, "")
                Respp = lala.Launch()
            Else
                MsgBox("Error = Es posible que el acrobat reader" + vbLf _
                       + " tenga el anejo " + mand.pdf_generado + " abierto, " + vbLf _
                       + " verificar y intentar de nuevo.??")

            End If
        Catch ex As Exception
            MsgBox(ex.Message + ex.TargetSite.ToString, , " taxfiler.example")
            cc.trampa(1, ex.Message)
        End Try

    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        mandaaimprimir(1)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        mandaaimprimir(2)
    End Sub

    ''' <summary>
    ''' Converts the service's numeric response code to text for codigoerr1. Any exception from it
    ''' is shown and passed to cc.trampa instead of reaching worker_DoWork.
    ''' </summary>
    Private Sub codigoerr(ByVal entr As Integer)



        Try

            codigoerr1(entr.ToString)


        Catch ex As Exception
            MsgBox(ex.Message + ex.TargetSite.ToString, , " taxfiler.example")
            cc.trampa(1, ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Runs on every close path, including Button1 and Button2. It copies all text fields into efs
    ''' and stores them with efs.guarda(); the user name and password go to Nombreusuario and
    ''' Contrasena here, not to USUARIO and PALABRA_CLAVE.
    ''' </summary>
    Private Sub efile25_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            efs.Nombreusuario = textBox1.Text
            efs.Contrasena = textBox2.Text
            efs.Contrasena2 = textBox3.Text
            efs.Pinfamoso = TextBox7.Text
            efs.Deternmianoprev = TextBox8.Text
            efs.Reintegroprevio = TextBox9.Text

            ' The flag follows the box, "1" checked and "" unchecked, whatever DATAD6
            ' already held.
            If CheckBox1.Checked Then efs.DATAD6 = "1"
            If Not CheckBox1.Checked Then efs.DATAD6 = ""

            efs.guarda()

        Catch ex As Exception
            MsgBox(ex.Message, , "Taxfiler ")
        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try

            ' The values are stored with efs.guarda() before validation, so even a rejected
            ' attempt keeps the typed user, password and PIN.
            TextBox4.Text = "Esperando. Si Tarda mas de 2 minutos fallo"
            efs.USUARIO = textBox1.Text
            efs.PALABRA_CLAVE = textBox2.Text
            efs.Pinfamoso = TextBox7.Text

            efs.guarda()

            If textBox2.Text = "" Then
                MsgBox("No Palabra clave.")
                TextBox4.Text = ""
                Exit Sub
            End If


            ' Only the PIN path compares the password with its repetition in textBox3.
            If textBox2.Text = textBox3.Text Then

                ' Lets the "Esperando" text paint before the worker starts.
                Application.DoEvents()
                ConPinuno = 1
                Button3.Visible = False
                Timer.Start()
                progress.Visible = True
                progress.Maximum = 100
                progress.Value = 0
                worker.RunWorkerAsync()


            Else

                MsgBox("Clave Escrita incorrectamente.")

            End If

        Catch ex As Exception


        End Try

    End Sub


    Private Sub TextBox7_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.Leave

    End Sub

    Private Sub TextBox7_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyUp

    End Sub

    Private Sub Timer_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer.Disposed
    End Sub

    ''' <summary>
    ''' Advances a minutes.seconds clock once per second. After 9 ticks, i1 = 9 gives "09". On the
    ''' 60th tick tSecond becomes "60", so it resets to "00", and i2 = 1 gives tMinute "01", showing
    ''' "Tiempo =01.00". Before the first full minute tMinute is still empty, so the label reads
    ''' like "Tiempo =.09".
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick

        Try
            i1 += 1
            If i1 < "10" Then
                tSecond = "0" + i1.ToString
            Else
                tSecond = i1.ToString
            End If
            If tSecond = "60" Then
                i1 = 0
                tSecond = "00"

                i2 += 1
                If i2 < "10" Then
                    tMinute = "0" & i2
                Else
                    tMinute = i2.ToString

                End If

            End If
            Label12.Text = "Tiempo =" + tMinute + "." + tSecond
            ' The clock stops and resets when i2 reaches 3, after three minutes, even if the
            ' worker is still waiting; the label keeps its last text.
            If i2 > 2 Then
                Timer.Stop()
                i1 = 0
                i2 = 0

            End If


        Catch ex As Exception
            MsgBox(ex.Message, , "Taxfiler ")
        End Try


    End Sub
    Private Sub TextBox7_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.Validated

    End Sub

    Private Sub TextBox7_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox7.Validating

    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged

    End Sub

    ''' <summary>
    ''' Runs the registration call off the UI thread. Button3 or Button5 starts it, and it reports
    ''' back through ProgressChanged and RunWorkerCompleted, both of which are raised on the UI
    ''' thread.
    ''' </summary>
    Private WithEvents worker As New BackgroundWorker


    ''' <summary>
    ''' Chooses one of four requests from versionprueva and ConPinuno. When versionprueva is true it
    ''' uses the T-suffixed objects and WebReferenceTest.Response instead of the
    ''' pr.gobierno.hacienda.hws ones. ConPinuno = 1 sends CitizenPINRegistration with the PIN and
    ''' spouse SSN; otherwise it sends CitizenRegistration with the refund flag and prior-year
    ''' amounts. Fields come from the heading array and the form controls.
    ''' </summary>
    Private Sub worker_DoWork(ByVal sender As Object, _
                              ByVal e As DoWorkEventArgs) Handles worker.DoWork

        Try
            Dim backgroundWorker As BackgroundWorker = _
                CType(sender, BackgroundWorker)

            ' Progress steps are fixed: 10 before building the request, 50 just before the call,
            ' and 90 after a successful PIN reply.
            backgroundWorker.ReportProgress(10)

            respo = New pr.gobierno.hacienda.hws.Response
            respoT = New WebReferenceTest.Response


            If versionprueva Then

                If ConPinuno = 1 Then
                    userpininfoT.Name = heading(24).Trim
                    userpininfoT.LastName = heading(22)
                    userpininfoT.SecondLastName = heading(29)
                    ' Dashes are removed from the SSN, so "A-B-C" is sent as "ABC"; the same value
                    ' goes to both SocialSecurity and TaxPayerSSNo.
                    userpininfoT.SocialSecurity = heading(28).Replace("-", "")
                    userpininfoT.TaxPayerSSNo = heading(28).Replace("-", "")
                    userpininfoT.SpouseSSNo = heading(46).Replace("-", "")
                    userpininfoT.UserName = textBox1.Text

                    userpininfoT.Password = textBox2.Text

                    userpininfoT.HomeLine1 = heading(7)
                    userpininfoT.HomeLine1 = heading(7)

                    userpininfoT.HomeLine2 = heading(8)
                    userpininfoT.HomeCity = heading(75)

                    userpininfoT.HomeState = heading(77)
                    userpininfoT.HomeZip5 = heading(3)

                    userpininfoT.HomeZip4 = heading(84)
                    userpininfoT.PostalLine1 = heading(4)
                    userpininfoT.PostalLine2 = heading(5)
                    userpininfoT.PostalCity = heading(76)
                    userpininfoT.PostalState = heading(74)
                    userpininfoT.PostalZip5 = heading(6)
                    userpininfoT.PostalZip4 = heading(83)

                    Dim valoa As String
                    ' Joins area code and number with a dash, so "A" and "B" give "A-B". When both
                    ' parts are empty the result is just "-", which becomes an empty string so no
                    ' lone dash is sent.
                    valoa = heading(1) + "-" + heading(25)
                    If valoa = "-" Then valoa = ""

                    userpininfoT.Phone = valoa

                    valoa = heading(2) + "-" + heading(26)
                    If valoa = "-" Then valoa = ""

                    userpininfoT.Fax = valoa
                    userpininfoT.Email = heading(27)
                    userpininfoT.SoftwareVendorId = TSoftwareVendorId
                    userpininfoT.SoftwareVendorPassword = TSoftwareVendorPassword


                    userpininfoT.SoftwareCertificate = TSoftwareCertificate

                    userpininfoT.PIN = TextBox7.Text.Trim
                    userpininfoT.UserType = "TaxPayer"

                    backgroundWorker.ReportProgress(50)
                    respoT = WSProcessTransactionT.CitizenPINRegistration(userpininfoT)

                    ' Only a ResponseCode of 0 fills mensage1 to mensage3 and stores the
                    ' credentials, with ConfirmaElUsUario set when a receipt came back. Any other code
                    ' goes to codigoerr, and this method does not assign the mensage values in
                    ' that case.
                    If respoT.ResponseCode = 0 Then

                        mensage1 = respoT.ResponseCode
                        mensage2 = respoT.ResponseMessage
                        mensage3 = respoT.ReceiptNumber


                        efs.USUARIO = textBox1.Text
                        efs.PALABRA_CLAVE = textBox2.Text
                        efs.ConfirmaElUsUario = respoT.ReceiptNumber <> ""
                        efs.guarda()
                        ' e.Cancel is not set anywhere in this handler, so e.Result is assigned on
                        ' every successful PIN reply; worker_RunWorkerCompleted does not read it.
                        If e.Cancel = False Then
                            e.Result = "Successful"
                        End If

                        backgroundWorker.ReportProgress(90)

                    Else
                        codigoerr(respoT.ResponseCode)
                    End If


                Else

                    usuarioT.Name = heading(24).Trim
                    usuarioT.LastName = heading(22)
                    usuarioT.SecondLastName = heading(29)
                    usuarioT.SocialSecurity = heading(28).Replace("-", "")
                    usuarioT.UserName = textBox1.Text

                    usuarioT.Password = textBox2.Text

                    usuarioT.HomeLine1 = heading(7)
                    usuarioT.HomeLine1 = heading(7)

                    usuarioT.HomeLine2 = heading(8)
                    usuarioT.HomeCity = heading(75)

                    usuarioT.HomeZip5 = heading(3)

                    usuarioT.HomeZip4 = heading(84)
                    usuarioT.PostalLine1 = heading(4)
                    usuarioT.PostalLine2 = heading(5)
                    usuarioT.PostalCity = heading(76)
                    usuarioT.PostalState = heading(74)
                    usuarioT.PostalZip5 = heading(6)

                    usuarioT.PostalZip4 = heading(83)

                    ' The non-PIN request joins phone and fax with "/" and has no empty check, so
                    ' two empty parts send "/".
                    usuarioT.Phone = heading(1) + "/" + heading(25)
                    usuarioT.Fax = heading(2) + "/" + heading(26)
                    usuarioT.Email = heading(27)
                    usuarioT.SoftwareVendorId = TSoftwareVendorId
                    usuarioT.SoftwareVendorPassword = TSoftwareVendorPassword

                    usuarioT.SoftwareCertificate = TSoftwareCertificate

                    usuarioT.Refund = CheckBox1.Checked
                    ' Val reads the leading number from the text and gives 0 for empty or
                    ' non-numeric text; for example, "1250.50" gives 1250.5 and "" gives 0.
                    usuarioT.TaxDetermined = Val(TextBox8.Text)
                    usuarioT.RefundAmount = Val(TextBox9.Text)

                    backgroundWorker.ReportProgress(50)

                    respoT = WSProcessTransactionT.CitizenRegistration(usuarioT)

                    If respoT.ResponseCode = 0 Then

                        mensage1 = respoT.ResponseCode
                        mensage2 = respoT.ResponseMessage
                        mensage3 = respoT.ReceiptNumber

                        efs.USUARIO = textBox1.Text
                        efs.PALABRA_CLAVE = textBox2.Text
                        efs.ConfirmaElUsUario = respoT.ReceiptNumber <> ""
                        efs.guarda()
                    Else
                        codigoerr(respoT.ResponseCode)
                    End If

                End If


            Else

                If ConPinuno = 1 Then
                    userpininfo.Name = heading(24).Trim
                    userpininfo.LastName = heading(22)
                    userpininfo.SecondLastName = heading(29)
                    userpininfo.SocialSecurity = heading(28).Replace("-", "")
                    userpininfo.TaxPayerSSNo = heading(28).Replace("-", "")
                    userpininfo.SpouseSSNo = heading(46).Replace("-", "")
                    userpininfo.UserName = textBox1.Text

                    userpininfo.Password = textBox2.Text

                    userpininfo.HomeLine1 = heading(7)
                    userpininfo.HomeLine1 = heading(7)

                    userpininfo.HomeLine2 = heading(8)
                    userpininfo.HomeCity = heading(75)

                    userpininfo.HomeState = heading(77)
                    userpininfo.HomeZip5 = heading(3)

                    userpininfo.HomeZip4 = heading(84)
                    userpininfo.PostalLine1 = heading(4)
                    userpininfo.PostalLine2 = heading(5)
                    userpininfo.PostalCity = heading(76)
                    userpininfo.PostalState = heading(74)
                    userpininfo.PostalZip5 = heading(6)
                    userpininfo.PostalZip4 = heading(83)

                    Dim valoa As String
                    valoa = heading(1) + "-" + heading(25)
                    If valoa = "-" Then valoa = ""

                    userpininfo.Phone = valoa

                    valoa = heading(2) + "-" + heading(26)
                    If valoa = "-" Then valoa = ""

                    userpininfo.Fax = valoa
                    userpininfo.Email = heading(27)
                    userpininfo.SoftwareVendorId = TSoftwareVendorId
                    userpininfo.SoftwareVendorPassword = TSoftwareVendorPassword

                    userpininfo.SoftwareCertificate = TSoftwareCertificate

                    userpininfo.PIN = TextBox7.Text.Trim
                    userpininfo.UserType = "TaxPayer"

                    backgroundWorker.ReportProgress(50)
                    respo = WSProcessTransaction.CitizenPINRegistration(userpininfo)


                    If respo.ResponseCode = 0 Then

                        mensage1 = respo.ResponseCode
                        mensage2 = respo.ResponseMessage
                        mensage3 = respo.ReceiptNumber


                        efs.USUARIO = textBox1.Text
                        efs.PALABRA_CLAVE = textBox2.Text
                        efs.ConfirmaElUsUario = respo.ReceiptNumber <> ""
                        efs.guarda()
                        If e.Cancel = False Then


                            e.Result = "Successful"

                        End If

                        backgroundWorker.ReportProgress(90)

                    Else
                        codigoerr(respo.ResponseCode)
                    End If


                Else

                    usuario.Name = heading(24).Trim
                    usuario.LastName = heading(22)
                    usuario.SecondLastName = heading(29)
                    usuario.SocialSecurity = heading(28).Replace("-", "")
                    usuario.UserName = textBox1.Text

                    usuario.Password = textBox2.Text

                    usuario.HomeLine1 = heading(7)
                    usuario.HomeLine1 = heading(7)

                    usuario.HomeLine2 = heading(8)
                    usuario.HomeCity = heading(75)

                    usuario.HomeZip5 = heading(3)

                    usuario.HomeZip4 = heading(84)
                    usuario.PostalLine1 = heading(4)
                    usuario.PostalLine2 = heading(5)
                    usuario.PostalCity = heading(76)
                    usuario.PostalState = heading(74)
                    usuario.PostalZip5 = heading(6)
                    usuario.PostalZip4 = heading(83)

                    usuario.Phone = heading(1) + "/" + heading(25)
                    usuario.Fax = heading(2) + "/" + heading(26)
                    usuario.Email = heading(27)
                    usuario.SoftwareVendorId = TSoftwareVendorId
                    usuario.SoftwareVendorPassword = TSoftwareVendorPassword

                    usuario.SoftwareCertificate = TSoftwareCertificate

                    usuario.Refund = CheckBox1.Checked
                    usuario.TaxDetermined = Val(TextBox8.Text)
                    usuario.RefundAmount = Val(TextBox9.Text)

                    backgroundWorker.ReportProgress(50)

                    respo = WSProcessTransaction.CitizenRegistration(usuario)

                    If respo.ResponseCode = 0 Then

                        mensage1 = respo.ResponseCode
                        mensage2 = respo.ResponseMessage
                        mensage3 = respo.ReceiptNumber

                        efs.USUARIO = textBox1.Text
                        efs.PALABRA_CLAVE = textBox2.Text
                        efs.ConfirmaElUsUario = respo.ReceiptNumber <> ""
                        efs.guarda()
                    Else
                        codigoerr(respo.ResponseCode)
                    End If
                End If
            End If

        Catch ex As Exception

            ' Both response codes are shown because either request may have been the one in use;
            ' both objects were recreated at the start of the run.
            MsgBox(respoT.ResponseCode)
            MsgBox(respo.ResponseCode)
            ' The string "11" is converted to the Integer parameter of codigoerr.
            codigoerr("11")
            cc.trampa(1, ex.Message)

        End Try

    End Sub


    Private Sub worker_ProgressChanged(ByVal sender As Object, _
                                       ByVal e As ProgressChangedEventArgs) _
            Handles worker.ProgressChanged
        ' Runs on the UI thread, so the progress bar can be set directly with the 10, 50 or 90
        ' sent from worker_DoWork.
        Me.progress.Value = e.ProgressPercentage

    End Sub

    ''' <summary>
    ''' Runs after every outcome (success, error code or caught exception). It shows mensage1 to
    ''' mensage3 in the message boxes and resets the progress bar and the elapsed-time clock for the
    ''' next run. The send button hidden at start is not shown again here.
    ''' </summary>
    Private Sub worker_RunWorkerCompleted(ByVal sender As Object, _
                                          ByVal e As RunWorkerCompletedEventArgs) _
            Handles worker.RunWorkerCompleted
        Try
            Me.TextBox4.Text = mensage1
            TextBox5.Text = mensage2
            TextBox6.Text = mensage3

            Me.progress.Visible = False
            progress.Value = 0
            Timer.Stop()
            i1 = 0
            i2 = 0

        Catch ex As Exception
            MsgBox(ex.Message, , "Taxfiler ")
        End Try

    End Sub

    ''' <summary>
    ''' Button6 and Button7 only switch the masking of the two password boxes; the text itself is
    ''' not touched.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        textBox2.UseSystemPasswordChar = False
        textBox3.UseSystemPasswordChar = False
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        textBox2.UseSystemPasswordChar = True
        textBox3.UseSystemPasswordChar = True
    End Sub


    ''' <summary>
    ''' Any text in the refund amount checks the refund box. Button3 then requires that amount, and
    ''' the non-PIN request sends Refund = True.
    ''' </summary>
    Private Sub TextBox9_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.Leave
        If TextBox9.Text.Length > 0 Then CheckBox1.Checked = True
    End Sub
End Class
End Namespace
