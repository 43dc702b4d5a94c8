Namespace fenroria
''' <summary>
''' Logs the taxpayer into the filing web service on a background worker, using the test or
''' production proxy, and then reveals the send button according to Queacerdespues. button2 starts
''' one of three background senders, and Button9 builds and opens or prints the confirmation PDF. A
''' tick clock shows elapsed minutes and seconds in Label12, driven by the i1/i2 counters, which the
''' click handlers and the login completion reset and restart. The login worker sets
''' logeartruefalseno, flaglogeado and werror, and the completion handler and printing later read
''' them. Login must finish before sending, and printing runs only once efs.EfileConfirmado is above
''' zero.
''' </summary>
Public Class Efile4
    ''' <summary>
    ''' Set by the login worker, True only when Login returns response code 0; RunWorkerCompleted
    ''' reads it to choose the success or failure display.
    ''' </summary>
    Dim logeartruefalseno As Boolean = False
    Private WithEvents Timer As New Timer
    ''' <summary>
    ''' Two-digit texts shown in Label12; tMinute stays empty until the first minute rolls over, so
    ''' the display starts as "Tiempo =.01".
    ''' </summary>
    Dim tSecond As String = ""
    Dim tMinute As String = ""
    ''' <summary>
    ''' i1 counts ticks within the current minute (0 to 59) and i2 counts completed minutes; both
    ''' are zeroed before every Start.
    ''' </summary>
    Dim i1 As Integer = 0
    Dim i2 As Integer = 0
    Dim flaglogeado As Boolean = False

    ''' <summary>
    ''' Wires Load, Button5, Button7 and the DoWork/RunWorkerCompleted handlers of the three sending
    ''' workers; the login worker and the ProgressChanged handlers are bound through Handles clauses
    ''' instead.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf Efile4_Load
        AddHandler Button5.Click, AddressOf Button5_Click
        AddHandler Button7.Click, AddressOf Button7_Click
        AddHandler Backgcreditopendejo.DoWork, AddressOf BackgroundWorker1_DoWork
        AddHandler Backgcreditopendejo.RunWorkerCompleted, AddressOf Backgcreditopendejo_RunWorkerCompleted
        AddHandler Backgenviacorta.DoWork, AddressOf Backgenviacorta_DoWork
        AddHandler Backgenviacorta.RunWorkerCompleted, AddressOf Backgenviacorta_RunWorkerCompleted
        AddHandler BackgroundLarga.RunWorkerCompleted, AddressOf BackgroundLarga_RunWorkerCompleted
        AddHandler BackgroundLarga.DoWork, AddressOf BackgroundLarga_DoWork
    End Sub

    ''' <summary>
    ''' Each tick adds one to i1; at 60 it wraps to 0 and i2 advances. Example: on tick 65, i1 is 5
    ''' and i2 is 1, giving "Tiempo =01.05". On tick 180 the label reads "Tiempo =03.00" and the
    ''' clock stops.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer.Tick
        Try
            i1 = i1 + 1
            ' The literal "10" is converted to a number for the comparison, so values 1 to 9 get a
            ' leading zero.
            If i1 < "10" Then
                tSecond = "0" + i1.ToString
            Else
                tSecond = i1.ToString
            End If

            ' Rollover is detected on the formatted text, so it happens exactly when i1 reaches
            ' 60.
            If tSecond = "60" Then
                i1 = 0
                tSecond = "00"
                i2 = i2 + 1
                If i2 < "10" Then
                    tMinute = "0" & i2
                Else
                    tMinute = i2.ToString
                End If

            End If
            Me.Label12.Text = "Tiempo =" + tMinute + "." + tSecond
            ' Stops once a third minute is reached, and zeroes the counters so that the next Start
            ' counts from the beginning; the label keeps its last text.
            If i2 > 2 Then
                Timer.Stop()
                i1 = 0
                i2 = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Contribuye ")
        End Try
    End Sub

    ''' <summary>
    ''' Starts sending. It resets respuetacrostread, restarts the clock, marks test mode through
    ''' Pruebatest (which later makes printing only open the PDF), shows the progress bar, and
    ''' chooses a worker by Queacerdespues: 14 long, 9 short, 10 credit. For 13 and any other value,
    ''' no worker starts.
    ''' </summary>
    Private Sub button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles button2.Click


        Try
            respuetacrostread = "0"
            i1 = 0
            i2 = 0
            Timer.Start()
            Pruebatest = True

            flaglogeado = True
            progress.Visible = True
            progress.Maximum = 100
            progress.Value = 10
            ' When shown, this message box blocks, so no worker starts until it is dismissed.
            If muestrabotones Then MsgBox(TSoftwareVendorId + "  " + TSoftwareVendorPassword + "  " + TSoftwareIdm + "  " + nombreprograma + vbNewLine + TSoftwareCertificate + " " + TSoftwareVersion + " " + TFormVersion)
            ' RunWorkerAsync throws InvalidOperationException if that worker is still busy; the
            ' Catch below shows that message instead of starting a second run.
            Select Case (Queacerdespues)
                Case 14
                    Me.BackgroundLarga.WorkerReportsProgress = True
                    Me.BackgroundLarga.WorkerSupportsCancellation = True
                    Me.BackgroundLarga.RunWorkerAsync()
                Case 9
                    Me.Backgenviacorta.WorkerReportsProgress = True
                    Me.Backgenviacorta.WorkerSupportsCancellation = True
                    Me.Backgenviacorta.RunWorkerAsync()

                Case 10
                    Me.Backgcreditopendejo.WorkerReportsProgress = True
                    Me.Backgcreditopendejo.WorkerSupportsCancellation = True
                    Me.Backgcreditopendejo.RunWorkerAsync()

                Case 13


                Case Else


            End Select

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Contribuye ")
        End Try
    End Sub
    ''' <summary>
    ''' Copies of the typed user and password, taken on the UI thread so that the login worker never
    ''' reads the text boxes.
    ''' </summary>
    Private WithEvents usr11 As String
    Private WithEvents psaa11 As String
    ''' <summary>
    ''' Becomes True when login fails; the print routines then request the error variant of the PDF
    ''' (code 3) with the failure messages.
    ''' </summary>
    Dim werror As Boolean = False
    Dim entr As Integer = 2
    ''' <summary>
    ''' Starts login. It clears the success and error flags, restarts the clock, and shows a wait
    ''' message before the worker starts.
    ''' </summary>
    Private Sub button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles button3.Click
        Try
            Button8.Visible = True
            textBox3.ForeColor = Color.Black
            TextBox4.ForeColor = Color.Black
            usr11 = textBox1.Text.Trim()
            psaa11 = textBox2.Text.Trim()
            i1 = 0
            i2 = 0
            Timer.Start()
            flaglogeado = False
            logeartruefalseno = False
            werror = False
            textBox3.Text = "Favor Esperar Procesando"
            ' Lets textBox3 repaint before RunWorkerAsync returns; it also processes any other
            ' queued input, such as a second click.
            Application.DoEvents()
            Backgloginn.WorkerReportsProgress = True
            Backgloginn.WorkerSupportsCancellation = True
            Backgloginn.RunWorkerAsync()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Contribuye ")
        End Try
    End Sub

    ''' <summary>
    ''' CancelAsync only sets CancellationPending, which Backgloginn_DoWork does not read, so a
    ''' Login call in progress still finishes and RunWorkerCompleted still runs.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button8.Click
        Try

            Backgloginn.CancelAsync()
            Button8.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Contribuye ")
        End Try
    End Sub
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button9.Click
        textBox3.ForeColor = Color.Black
        TextBox4.ForeColor = Color.Black
        ' A value above zero is taken as proof of a confirmed filing; otherwise the click does
        ' nothing beyond resetting the text colours. The credit return prints the credit's
        ' receipt; after a failed login, the log.
        If efs.EfileConfirmado > 0 Then
            If Queacerdespues = 10 And Not werror Then
                mandaaimprimirCredito()
            Else
                mandaaimprimir()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the response code as text to ModuleEF.codigoerr1. For -113 and -112104 it also
    ''' directs the user to the confirmation search window and sets respuetacrostread to "10". The
    ''' parameter hides the field of the same name.
    ''' </summary>
    Private Sub codigoerr(ByVal entr As Integer)
        Try
            Call ModuleEF.codigoerr1(entr.ToString())
            If entr = -113 Then
                MsgBox("Si no pudo obtener una copia indicando que fue radicada electronicamente" + vbNewLine + _
                       " o desconose si la misma fue radicada electronicamente" + vbNewLine + _
                       "presione Buscar Confirmacion de Planilla Radicada en " + vbNewLine + _
                       "ventana titulada BUSQUEDA DE NUMERO DE CONFIRMACION ")
                respuetacrostread = "10"
            End If
            If entr = -112104 Then
                MsgBox("Si no pudo obtener una copia indicando que fue radicada electronicamente" + vbNewLine + _
                       " o desconose si la misma fue radicada electronicamente" + vbNewLine + _
                       "presione Buscar Confirmacion de Planilla Radicada en " + vbNewLine + _
                       "ventana titulada BUSQUEDA DE NUMERO DE CONFIRMACION ")
                respuetacrostread = "10"
            End If

        Catch ex As Exception
            MsgBox(ex.Message + ex.TargetSite.ToString, MsgBoxStyle.OkOnly, " contribuye.example")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the confirmation PDF and hands it to Acrobat Reader. Long returns (Queacerdespues 14)
    ''' use form type 2. After a failed login, code 3 is used with the TextBox4 text and
    ''' mensage2/mensage3, which TributaLib's receipt prints as the log; otherwise code 1.
    ''' </summary>
    Private Sub mandaaimprimir()
        Try
            Dim pdfgeneradorefile As Object = New GarveMex.ClassPdfConfirmacEfile
            Dim fullPath As String
            Dim entricaciopdf As Integer = 1
            pdfgeneradorefile.Direcion_Generar_pdf = cc.DirecionDataI
            pdfgeneradorefile.Vercionestudiantyl = True
            pdfgeneradorefile.Servidor = Servidor
            pdfgeneradorefile.Clientid = clienteauasarse
            If Queacerdespues = 14 Then
                pdfgeneradorefile.Tipodeforma = 2
            End If
            If werror Then
                pdfgeneradorefile = New TributaLib.ClassPdfConfirmacEfile
                pdfgeneradorefile.Mensage = TextBox4.Text
                pdfgeneradorefile.Mensage2 = mensage2
                pdfgeneradorefile.Mensage3 = mensage3
                entricaciopdf = 3
            End If
            Dim respuetamandapdf As Boolean = False
            pdfgeneradorefile.Direcion_Generar_pdf = ""
            fullPath = ""
            respuetamandapdf = pdfgeneradorefile.Eflieconfirmado(heading, entricaciopdf)
            ' In production without an error, the arguments become " /p " followed by the file
            ' path, so the reader opens its print dialog. In test mode or after an error, the PDF
            ' is only opened.
            If respuetamandapdf Then
                Dim DocumentName As String = "AcroRd32.exe"
                If werror Then
                    fullPath = pdfgeneradorefile.pdf_generado
                Else
                    If Pruebatest = True Then
                        fullPath = pdfgeneradorefile.pdf_generado
                    Else
                        fullPath = " /p " & pdfgeneradorefile.pdf_generado
                    End If
                End If

                Dim programaprendertr As New automlib.lasador_de_programas(DocumentName, fullPath, True, "")
                respuetamandapdf = programaprendertr.Launch()
            Else
                MsgBox("Error = Es posible que el acrobat reader" + vbCrLf + " tenga el anejo " & pdfgeneradorefile.pdf_generado & " abierto, " + vbCrLf + " verificar y intentar de nuevo.??")
            End If

        Catch ex As Exception
            ' On an exception, shows it in TextBox4 and a message box, then records it through
            ' cc.trampa with code 1.
            TextBox4.Text = ex.Message + ex.TargetSite.ToString
            MsgBox(ex.Message + ex.TargetSite.ToString, MsgBoxStyle.OkOnly, " contribuye.example")

            Call cc.trampa(1, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Works like mandaaimprimir for the credit form through Eflieconfirmadocreditop, except that
    ''' the error text comes from mensage1, no form type is set, and exceptions are only logged.
    ''' </summary>
    Private Sub mandaaimprimirCredito()
        Try
            Dim pdfgeneradorefile As New GarveMex.ClassPdfConfirmacEfile
            Dim fullPath As String
            Dim entricaciopdf As Integer = 1
            pdfgeneradorefile.Direcion_Generar_pdf = cc.DirecionDataI
            pdfgeneradorefile.Vercionestudiantyl = True
            pdfgeneradorefile.Servidor = Servidor
            pdfgeneradorefile.Clientid = clienteauasarse


            If werror Then
                pdfgeneradorefile.Mensage = mensage1
                pdfgeneradorefile.Mensage2 = mensage2
                pdfgeneradorefile.Mensage3 = mensage3
                entricaciopdf = 3
            End If
            Dim respuetamandapdf As Boolean = False
            pdfgeneradorefile.Direcion_Generar_pdf = ""
            fullPath = ""
            respuetamandapdf = pdfgeneradorefile.Eflieconfirmadocreditop(heading, entricaciopdf)
            If respuetamandapdf Then
                Dim DocumentName As String = "AcroRd32.exe"
                If werror Then
                    fullPath = pdfgeneradorefile.pdf_generado
                Else
                    If Pruebatest = True Then
                        fullPath = pdfgeneradorefile.pdf_generado
                    Else
                        fullPath = " /p " & pdfgeneradorefile.pdf_generado
                    End If
                End If

                Dim programaprendertr As New automlib.lasador_de_programas(DocumentName, fullPath, True, "")
                respuetamandapdf = programaprendertr.Launch()
            Else
                MsgBox("Error = Es posible que el acrobat reader" + vbCrLf + " tenga el anejo " & pdfgeneradorefile.pdf_generado & " abierto, " + vbCrLf + " verificar y intentar de nuevo.??")
            End If

        Catch ex As Exception
            Call cc.trampa(1, ex.Message)
        End Try
    End Sub

    Private Sub comboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub Efile4_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub textBox3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles textBox3.TextChanged

    End Sub

    Private Sub textBox5_TextChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub textBox4_TextChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
    ''' <summary>
    ''' Reset to "0" when sending starts; codigoerr sets it to "10" for the two codes that call for
    ''' a confirmation search.
    ''' </summary>
    Private WithEvents respuetacrostread As String
    Dim numerofonkyconfig As String = "SOFTWARE_CONFIG_NUMBER_PLACEHOLDER"

    ''' <summary>
    ''' Runs on the UI thread. ProgressPercentage must lie within the bar's 0 to 100 range set in
    ''' button2_Click, or setting Value throws.
    ''' </summary>
    Private Sub Backgcreditopendejo_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles Backgcreditopendejo.ProgressChanged
        textBox3.Text = "Esperando."

        progress.Value = e.ProgressPercentage

    End Sub


    ''' <summary>
    ''' The same display update for the short-return worker.
    ''' </summary>
    Private Sub Backgenviacorta_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles Backgenviacorta.ProgressChanged
        textBox3.Text = "Esperando."

        progress.Value = e.ProgressPercentage

    End Sub


    ''' <summary>
    ''' Runs on a thread-pool thread. Exactly one of the two blocks runs, chosen by versionprueva:
    ''' the test proxy (sent with an empty FormVersion) or the production proxy. Both fill the
    ''' security object from the vendor settings and the copied credentials, then call Login
    ''' synchronously.
    ''' </summary>
    Private Sub Backgloginn_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Backgloginn.DoWork
        Try
            If muestrabotones Then MsgBox(TSoftwareVendorId + "  " + TSoftwareVendorPassword + "  " + TSoftwareIdm + "  " + nombreprograma + vbNewLine + TSoftwareCertificate + " " + TSoftwareVersion + " " + TFormVersion)
            If versionprueva Then
                With SecurityT
                    .SoftwareName = nombreprograma
                    .SoftwareVendorId = TSoftwareVendorId
                    .SoftwareVendorPassword = TSoftwareVendorPassword
                    .SoftwareCertificate = TSoftwareCertificate
                    .SoftwareVersion = TSoftwareVersion
                    .FormVersion = ""
                    .UserId = usr11.ToString
                    .UserPassword = psaa11.ToString
                End With
                ServiceTiketT = WSProcessTransactionT.Login(SecurityT)
                ' On code 0, the session ticket is copied into an AuthHeader and attached to the
                ' proxy, so later calls on that proxy carry the session.
                If ServiceTiketT.ResponseCode = 0 Then
                    logeartruefalseno = True
                    ObjAutHeaderT = New fenroria.WebReferenceTest.AuthHeader
                    ObjAutHeaderT.SessionKey = ServiceTiketT.SessionKey
                    ObjAutHeaderT.SessionRole = ServiceTiketT.SessionRole
                    ObjAutHeaderT.UserName = ServiceTiketT.UserName
                    ObjAutHeaderT.UserType = ServiceTiketT.UserType
                    WSProcessTransactionT.AuthHeaderValue = ObjAutHeaderT
                    flaglogeado = True
                Else
                    ' On any other code, the code's messages are prepared through codigoerr, and
                    ' werror selects the error PDF.
                    logeartruefalseno = False
                    codigoerr(ServiceTiketT.ResponseCode)
                    werror = True
                End If
            End If
            If Not versionprueva Then
                With Security
                    .SoftwareName = nombreprograma
                    .SoftwareVendorId = TSoftwareVendorId
                    .SoftwareVendorPassword = TSoftwareVendorPassword
                    .SoftwareCertificate = TSoftwareCertificate
                    .SoftwareVersion = TSoftwareVersion
                    .FormVersion = TFormVersion
                    .UserId = usr11.ToString
                    .UserPassword = psaa11.ToString
                End With
                ServiceTiket = WSProcessTransaction.Login(Security)
                If ServiceTiket.ResponseCode = 0 Then
                    logeartruefalseno = True
                    ObjAutHeader = New fenroria.pr.gobierno.hacienda.hws.AuthHeader
                    ObjAutHeader.SessionKey = ServiceTiket.SessionKey
                    ObjAutHeader.SessionRole = ServiceTiket.SessionRole
                    ObjAutHeader.UserName = ServiceTiket.UserName
                    ObjAutHeader.UserType = ServiceTiket.UserType
                    WSProcessTransaction.AuthHeaderValue = ObjAutHeader
                    flaglogeado = True
                Else
                    logeartruefalseno = False
                    codigoerr(ServiceTiket.ResponseCode)
                    werror = True
                End If
            End If

        Catch ex As Exception

            If ServiceTiket.ResponseCode = 0 Then
                flaglogeado = True
            End If
            MsgBox(ex.Message + ex.TargetSite.ToString, MsgBoxStyle.OkOnly, " contribuye.example")
            Call codigoerr("11")
            Call cc.trampa(1, ex.Message)
        End Try
    End Sub

    Private Sub Backgloginn_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles Backgloginn.ProgressChanged

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after login and stops and zeroes the clock. On success, values 9 and
    ''' 14 show Button7 and restart the clock for the sending window. Values 7, 8, 10 and 11 are
    ''' reported as an invalid form, and other values do nothing. On failure, the mensage texts are
    ''' shown. Button8 is hidden unless an exception occurs.
    ''' </summary>
    Private Sub Backgloginn_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Backgloginn.RunWorkerCompleted

        Try
            i1 = 0
            i2 = 0
            Timer.Stop()
            If e.Error Is Nothing Then
                If logeartruefalseno Then
                    textBox3.Text = ""
                    Select Case Queacerdespues
                        Case 10
                            MsgBox("Planilla invalida escogida")
                        Case 9, 14
                            Button7.Visible = True
                            TextBox4.Text = "IMPORTANTE, PRESIONE EL BOTON AMARILLO YA QUE TIENE 2 MINUTOS PARA ENVIAR LA PLANILLA"
                            ' Because i1 and i2 were just zeroed, the window is counted from the
                            ' moment login completes.
                            Timer.Start()
                        Case 7, 8, 11
                            MsgBox("Planilla invalida escogida")
                    End Select

                Else
                    textBox3.Text = "FALLO LOGIN " & mensage1
                    TextBox4.Text = mensage2 + mensage3
                End If

            Else
                MsgBox(e.Error.ToString)
            End If

            Button8.Visible = False

        Catch ex As Exception
            ' Errors while updating the display are only logged, with their stack trace.
            Call cc.trampa(1, ex.StackTrace)
        End Try
    End Sub

    Private Sub Label7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label7.Click

    End Sub

    ''' <summary>
    ''' Left empty, so the long-return worker never moves the progress bar, unlike the short and
    ''' credit workers.
    ''' </summary>
    Private Sub BackgroundLarga_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundLarga.ProgressChanged


    End Sub
    ''' <summary>
    ''' The clock counts seconds. The credit return (10) is sent with CREDITO 65; the short and long
    ''' forms with ENVIAR EFILE CORTA, which the login shows. muestrabotones shows the test button, as
    ''' in Efile1.
    ''' </summary>
    Private Sub Efile4_Load(ByVal sender As Object, ByVal e As EventArgs)
        Timer.Interval = 1000
        If Queacerdespues = 10 Then Button5.Visible = True
        If muestrabotones Then button2.Visible = True
    End Sub

    Private Sub Button7_Click(ByVal sender As Object, ByVal e As EventArgs)
        enviaplanilla()
    End Sub

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As EventArgs)
        enviaplanilla()
    End Sub

    ''' <summary>
    ''' Sends the return on the session of the login: restarts the clock and starts the worker of
    ''' Queacerdespues, as button2 does without its test mode: 14 long, 9 short, 10 credit.
    ''' </summary>
    Private Sub enviaplanilla()
        Try
            i1 = 0
            i2 = 0
            Timer.Start()
            textBox3.Text = "Favor Esperar Procesando"
            progress.Visible = True
            progress.Maximum = 100
            progress.Value = 10
            Select Case Queacerdespues
                Case 14
                    BackgroundLarga.RunWorkerAsync()
                Case 9
                    Backgenviacorta.WorkerReportsProgress = True
                    Backgenviacorta.RunWorkerAsync()
                Case 10
                    Backgcreditopendejo.RunWorkerAsync()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Contribuye ")
        End Try
    End Sub

    ''' <summary>
    ''' The long form: xL writes it from the client's records, then it is uploaded. The result is
    ''' True when the agency took it, False when it refused it, Nothing when no XML was written.
    ''' </summary>
    Private Sub BackgroundLarga_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim archivo As String = IO.Path.Combine(Servidor, clienteauasarse & "larga.xml")
        xL.Servidor = Servidor
        xL.TSoftwareIdm = TSoftwareIdm
        xL.TSoftwareVersion = TSoftwareVersion
        xL.TFormVersion = TFormVersion
        xL.TipopreparadorEsp1ind2 = If(especialista, "1", "2")
        xL.CantidadaReintNeto = efs.CantidadaReintNeto
        xL.Prueva = Pruebatest
        If xL.Guarda_FormaLargaxlm(archivo, clienteauasarse, heading, Ano) Then e.Result = sube(archivo)
    End Sub

    ''' <summary>The short form: xx (ClassXLmcorta) writes it, then it is uploaded.</summary>
    Private Sub Backgenviacorta_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim archivo As String = IO.Path.Combine(Servidor, clienteauasarse & "corta.xml")
        preparaxx()
        Backgenviacorta.ReportProgress(30)
        If xx.Guarda_FormacortaxlmNUEVA(archivo, clienteauasarse, heading, Ano) Then e.Result = sube(archivo)
    End Sub

    ''' <summary>The credit return (Backgcreditopendejo): xx writes it, then it is uploaded.</summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim archivo As String = IO.Path.Combine(Servidor, clienteauasarse & "credito.xml")
        preparaxx()
        Backgcreditopendejo.ReportProgress(30)
        If xx.Guarda_creditopendejo(archivo, clienteauasarse, heading, Ano) Then e.Result = sube(archivo)
    End Sub

    ''' <summary>
    ''' The short-form and credit writer reads the software, the specialist and the refund, payment
    ''' and account data of the filing from its properties.
    ''' </summary>
    Private Sub preparaxx()
        xx.Servidor = Servidor
        xx.TSoftwareIdm = TSoftwareIdm
        xx.TSoftwareVersion = TSoftwareVersion
        xx.TFormVersion = TFormVersion
        xx.VercioEspecialist = If(especialista, "1", "")
        xx.ComoReintegra = efs.ComoReintegra.ToString
        xx.C65antidadaReintBruto = efs.C65antidadaReintBruto
        xx.BalancependdePago = efs.BalancependdePago
        xx.pagoaefectuarElectr = efs.pagoaefectuarElectr
        xx.fechapagoarealisar = efs.fechapagoarealisar
        xx.Numerodesucuenta = efs.Numerodesucuenta
        xx.Numeroderuta = efs.Numeroderuta
        xx.cuentaANOMBREDE = efs.cuentaANOMBREDE
        xx.cuentaANOMBREDEY = efs.cuentaANOMBREDEY
        xx.TipocuentaCheke1aorro2 = efs.TipocuentaCheke1aorro2
        xx.Prueva = Pruebatest
    End Sub

    ''' <summary>
    ''' Uploads the XML on the service versionprueva names, with the session the login left on that
    ''' proxy, and passes the code to codigoerr. On code 0 efs keeps the confirmation number and the
    ''' filing time, the way Formrecuperarconfirm2a keeps a confirmation it finds, and is saved.
    ''' </summary>
    Private Function sube(ByVal archivo As String) As Boolean
        Dim respuesta As Object
        If versionprueva Then
            MyResponseT = WSProcessTransactionT.Upload(IO.File.ReadAllText(archivo))
            respuesta = MyResponseT
        Else
            MyResponse = WSProcessTransaction.Upload(IO.File.ReadAllText(archivo))
            respuesta = MyResponse
        End If
        codigoerr(Val(respuesta.ResponseCode))
        If Val(respuesta.ResponseCode) <> 0 Then Return False
        efs.Eileconfirmacionnum = respuesta.ReceiptNumber
        efs.efilefechadelserverdeaciendasinmod = respuesta.ResponseMessage
        ' The filing time comes month first; efs keeps it day first.
        Dim partes() As String = efs.efilefechadelserverdeaciendasinmod.Split("/")
        If partes.Length > 2 Then
            efs.EFFechaHoradeRadicacion = partes(1) & "/" & partes(0) & "/" & partes(2)
            efs.EileFechaadicional = partes(1) & "/" & partes(0) & "/" & Strings.Left(partes(2), 4)
        End If
        Select Case Queacerdespues
            Case 9
                efs.EfileConfirmado = 1
            Case 10
                efs.EfileConfirmado = 3
            Case 14
                efs.EfileConfirmado = 2
        End Select
        efs.nombreprograma = nombreprograma
        efs.TSoftwareIdm = TSoftwareIdm
        efs.guarda()
        Return True
    End Function

    Private Sub BackgroundLarga_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If terminaenvio(e) Then mandaaimprimir()
    End Sub

    Private Sub Backgenviacorta_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If terminaenvio(e) Then mandaaimprimir()
    End Sub

    Private Sub Backgcreditopendejo_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If terminaenvio(e) Then mandaaimprimirCredito()
    End Sub

    ''' <summary>
    ''' Stops the clock and shows the result of a send: the confirmation number beside
    ''' # CONFIRMACION and IMPRIMIR to print it again, or the agency's messages. True when the
    ''' return was confirmed.
    ''' </summary>
    Private Function terminaenvio(ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) As Boolean
        Timer.Stop()
        i1 = 0
        i2 = 0
        progress.Visible = False
        If e.Error IsNot Nothing Then
            textBox3.Text = "FALLO ENVIO"
            TextBox4.Text = e.Error.Message
            Return False
        End If
        If e.Result Is Nothing Then
            textBox3.Text = "FALLO AL GENERAR EL XML"
            Return False
        End If
        If e.Result Then
            textBox3.Text = "PLANILLA RADICADA " & efs.EFFechaHoradeRadicacion
            label5.Visible = True
            textBox6.Visible = True
            textBox6.Text = efs.Eileconfirmacionnum
            Button9.Visible = True
            Return True
        End If
        textBox3.Text = "FALLO ENVIO " & mensage1
        TextBox4.Text = mensage2 + mensage3
        Return False
    End Function
End Class
End Namespace
