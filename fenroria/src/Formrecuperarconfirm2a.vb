' Recovers the confirmation number of a return already filed with the tax web service, then
' records it and prints the confirmation. The user checks the year, SSN, refund, balance due and
' payer name, and Button1 copies them into the paso* fields and starts BackgroundWorker1. DoWork
' logs in to the test or the production service and asks for the confirmation number. On success
' it stores the receipt number and filing date in efs, saves it and runs mandaaimprimir to make
' and open the confirmation PDF. The worker passes results back only through texto1 and texto2,
' which Timer_Tick shows every second and RunWorkerCompleted shows last; Queacerdespues selects
' the amounts, the stored status and the PDF.
Imports fenroria.pr.gobierno.hacienda.hws

Namespace fenroria
Public Class Formrecuperarconfirm2a
    ''' <summary>
    ''' Drives the elapsed-time clock; Load sets its interval to 1000 ms, so each tick is one
    ''' second.
    ''' </summary>
    Private WithEvents Timer As New Timer
    Dim tSecond As String = ""
    Dim tMinute As String = ""
    ''' <summary>
    ''' i1 counts seconds within the current minute and i2 counts whole minutes; Button1, the
    ''' three-minute stop in Timer_Tick and RunWorkerCompleted all reset both to 0.
    ''' </summary>
    Dim i1 As Int32 = 0
    Dim i2 As Int32 = 0
    ''' <summary>
    ''' Set to True when the service returns a failure code that this form gives no text of its own;
    ''' it decides whether codigoerr1's message box appears and which branch mandaaimprimir takes.
    ''' </summary>
    Dim werror As Boolean = False

    ''' <summary>
    ''' Both handlers below have no Handles clause, so these AddHandler calls are their only wiring;
    ''' without them the clock would never tick and the result would never be shown at the end.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Timer.Tick, AddressOf Timer_Tick
        AddHandler BackgroundWorker1.RunWorkerCompleted, AddressOf BackgroundWorker1_RunWorkerCompleted
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try

            ' Cleared before the worker starts so the first ticks do not show the previous
            ' search's number or message.
            texto1 = ""
            texto2 = ""
            TextBox1.Text = ""
            TextBox2.Text = ""
            pasoano = txtYear.Text
            ' The service gets the SSN without dashes, e.g. "123-45-6789" becomes "123456789".
            pasossperso = txtSSN.Text.Replace("-", "")
            ' Val reads digits only up to the first character it cannot parse, so "1,250" gives 1;
            ' the Double is then stored in an Integer field, so "150.75" is rounded to 151.
            pasosrefond = Val(txtRefund.Text)
            pasosdeuda = Val(txtBalDue.Text)
            pasosnombre = txtPayerName.Text



            progress.Visible = True
            progress.Maximum = 100
            ' Nothing else moves the bar; it stays at 10 until RunWorkerCompleted hides it.
            progress.Value = 10
            i1 = 0
            i2 = 0
            Timer.Start()
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            ' RunWorkerAsync throws if the worker is still busy, so a second click during a search
            ' ends in the Catch below and shows that message.
            BackgroundWorker1.RunWorkerAsync()

            Application.DoEvents()

        Catch ex As Exception
            MsgBox(ex.Message, )


        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Reprints only a record that already holds a confirmation number; a blank number forces
        ' the status to 0 first, so the check below skips printing.
        If efs.Eileconfirmacionnum.Trim = "" Then
            efs.EfileConfirmado = 0
        End If


        If efs.EfileConfirmado > 0 Then
            Call mandaaimprimir()
        End If


    End Sub

    ''' <summary>
    ''' Snapshot of the form fields taken by Button1 on the UI thread, so DoWork never reads the
    ''' controls from the worker thread.
    ''' </summary>
    Private WithEvents pasoano As String = ""
    Private WithEvents pasossperso As String = ""
    Private pasosrefond As Integer = 0
    Private pasosdeuda As Integer = 0
    Private WithEvents pasosnombre As String = ""
    ''' <summary>
    ''' Result hand-off: DoWork writes the confirmation number or message to texto1 and the filing
    ''' date or service message to texto2, and Timer_Tick and RunWorkerCompleted copy them into
    ''' TextBox1 and TextBox2.
    ''' </summary>
    Private WithEvents texto1 As String = ""
    Private WithEvents texto2 As String = ""

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork


        Try


            Dim wsrespond As Boolean = False
            Dim separadora() As String
            Dim separadorat() As String
            ' versionprueva selects the test service objects (the T suffix) or the
            ' production ones. The two blocks are exclusive, and only the production call passes
            ' tipoformaParaRecupera.
            If versionprueva Then


                With SecurityT
                    .SoftwareVendorId = TSoftwareVendorId
                    .SoftwareVendorPassword = TSoftwareVendorPassword
                    .SoftwareName = nombreprograma
                    .SoftwareCertificate = TSoftwareCertificate
                    .SoftwareVersion = ""
                    .FormVersion = ""
                    .UserId = ""
                    .UserPassword = ""
                End With
                'Login
                ServiceTiketT = WSProcessTransactionT.LoginSofwareProvider(SecurityT)
                ' A login ResponseCode of 0 means success; the session fields are copied into the
                ' auth header so the next call runs under that session.
                If ServiceTiketT.ResponseCode = 0 Then
                    With ObjAutHeaderT
                        .SessionKey = ServiceTiketT.SessionKey
                        .SessionRole = ServiceTiketT.SessionRole
                        .UserName = ServiceTiketT.UserName
                        .UserType = ServiceTiketT.UserType
                    End With

                    WSProcessTransactionT.AuthHeaderValue = ObjAutHeaderT
                    If muestrabotones Then
                        MsgBox(pasoano & "-----" & pasossperso & "-----" & pasosrefond & "-----" & pasosdeuda & "-----" & pasosnombre & "-----" & TSoftwareIdm & "-----" & tipoformaParaRecuperaT)
                    End If

                    MyResponseT = WSProcessTransactionT.GetTaxFormConfirmationNumber(pasoano, pasossperso, pasosrefond, pasosdeuda, pasosnombre, TSoftwareIdm)
                    wsrespond = True
                End If
                If Not wsrespond Then
                    texto1 = "La coneccion esta fallando favor intente mas tarde "
                    ' Leaves the whole Try block, so no response checks run; texto1 keeps the
                    ' connection message for RunWorkerCompleted to show.
                    Exit Try
                End If
                If MyResponseT.ResponseCode IsNot Nothing AndAlso Val(MyResponseT.ResponseCode) = 0 Then
                    texto1 = MyResponseT.ReceiptNumber
                    efs.Eileconfirmacionnum = MyResponseT.ReceiptNumber

                    efs.EFFechaHoradeRadicacion = (MyResponseT.ResponseMessage.ToString)
                    efs.efilefechadelserverdeaciendasinmod = MyResponseT.ResponseMessage.ToString
                    ' The service's ResponseMessage holds the date; swapping the first two parts
                    ' turns "12/31/2023 10:00" into "31/12/2023 10:00".
                    separadorat = efs.EFFechaHoradeRadicacion.Split("/")
                    If separadorat.Length > 1 Then
                        efs.EFFechaHoradeRadicacion = separadorat(1) & "/" & separadorat(0) & "/" & separadorat(2)
                    End If
                    texto2 = efs.EFFechaHoradeRadicacion

                    ' The stored status depends on the form kind: Queacerdespues 9 gives 1, 10
                    ' gives 3 and 14 gives 2.
                    If Queacerdespues = 9 Then
                        efs.EfileConfirmado = 1
                    End If
                    If Queacerdespues = 10 Then
                        efs.EfileConfirmado = 3
                    End If
                    If Queacerdespues = 14 Then
                        efs.EfileConfirmado = 2
                    End If


                    ' A success with a blank receipt number still counts as not confirmed.
                    If efs.Eileconfirmacionnum.Trim = "" Then
                        efs.EfileConfirmado = 0
                    End If

                    efs.nombreprograma = nombreprograma
                    efs.TSoftwareIdm = TSoftwareIdm

                    ' Cuts the time off the year part, so "2023 10:00" becomes "2023" and
                    ' EileFechaadicional gets "31/12/2023".
                    If separadorat(2).Length > 4 Then
                        separadorat(2) = separadorat(2).Substring(0, 4)
                    End If

                    efs.EileFechaadicional = separadorat(1) & "/" & separadorat(0) & "/" & separadorat(2)

                    werror = False

                    ' The record is saved before printing, so the confirmation number is kept even
                    ' if making or opening the PDF fails.
                    efs.guarda()

                    Call mandaaimprimir()


                Else
                    'no imprimo error 
                    werror = True
                    ' The three known codes get their own text and clear werror, so codigoerr1's
                    ' generic box is shown only for other codes.
                    If MyResponseT.ResponseCode = "-2100" Then
                        texto1 = "Error -2100 Al menos 1 de los parámetros enviados NO coincidió."
                        texto2 = MyResponseT.ResponseMessage
                        werror = False
                    End If
                    If MyResponseT.ResponseCode = "-2101" Then
                        texto1 = "Error -2101 la planilla del Seguro Social enviado NO se encontró."
                        texto2 = MyResponseT.ResponseMessage
                        werror = False
                    End If
                    If MyResponseT.ResponseCode = "-2102" Then
                        texto1 = "Error -2102" & MyResponseT.ReceiptNumber
                        texto2 = MyResponseT.ResponseMessage
                        werror = False
                    End If

                    ' In the test branch a missing number resets and saves the status only for
                    ' Queacerdespues 9 and 10; the production branch does it for every kind.
                    If Queacerdespues = 9 Then
                        If efs.Eileconfirmacionnum = "" Then
                            efs.EfileConfirmado = 0
                            efs.guarda()
                        End If
                    End If
                    If Queacerdespues = 10 Then
                        If efs.Eileconfirmacionnum = "" Then
                            efs.EfileConfirmado = 0
                            efs.guarda()
                        End If
                    End If
                End If
                ' With no ResponseCode at all the connection message is shown instead of
                ' codigoerr1's, even though werror is still True.
                If MyResponseT.ResponseCode Is Nothing Then
                    texto1 = "La coneccion esta fallando favor intente mas tarde "

                Else
                    If werror = True Then
                        Call codigoerr1(MyResponseT.ResponseCode)
                        MsgBox(mensage1 & " " & mensage2 & " " & mensage3)

                    End If
                End If

            End If

            If Not versionprueva Then

                With Security
                    .SoftwareVendorId = TSoftwareVendorId
                    .SoftwareVendorPassword = TSoftwareVendorPassword
                    .SoftwareName = nombreprograma
                    .SoftwareCertificate = TSoftwareCertificate
                    .SoftwareVersion = ""
                    .FormVersion = ""
                    .UserId = ""
                    .UserPassword = ""
                End With
                'Login
                wsrespond = False
                ServiceTiket = WSProcessTransaction.LoginSofwareProvider(Security)
                ' Same login and header set-up as the test branch, on the production service
                ' objects.
                If ServiceTiket.ResponseCode = 0 Then
                    With ObjAutHeader
                        .SessionKey = ServiceTiket.SessionKey
                        .SessionRole = ServiceTiket.SessionRole
                        .UserName = ServiceTiket.UserName
                        .UserType = ServiceTiket.UserType
                    End With

                    WSProcessTransaction.AuthHeaderValue = ObjAutHeader

                    ' Unlike the test call, this passes tipoformaParaRecupera as a seventh
                    ' argument.
                    MyResponse = WSProcessTransaction.GetTaxFormConfirmationNumber(pasoano, pasossperso, pasosrefond, pasosdeuda, pasosnombre, TSoftwareIdm, tipoformaParaRecupera)
                    wsrespond = True
                End If
                If Not wsrespond Then
                    texto1 = "La coneccion esta fallando favor intente mas tarde "
                    Exit Try
                End If
                If MyResponse.ResponseCode IsNot Nothing AndAlso Val(MyResponse.ResponseCode) = 0 Then
                    texto1 = MyResponse.ReceiptNumber
                    efs.Eileconfirmacionnum = MyResponse.ReceiptNumber
                    efs.EFFechaHoradeRadicacion = (MyResponse.ResponseMessage.ToString)
                    efs.efilefechadelserverdeaciendasinmod = MyResponse.ResponseMessage.ToString
                    separadora = efs.EFFechaHoradeRadicacion.Split("/")
                    If separadora.Length > 1 Then
                        efs.EFFechaHoradeRadicacion = separadora(1) & "/" & separadora(0) & "/" & separadora(2)
                    End If
                    texto2 = efs.EFFechaHoradeRadicacion

                    If Queacerdespues = 9 Then
                        efs.EfileConfirmado = 1
                    End If
                    If Queacerdespues = 10 Then
                        efs.EfileConfirmado = 3
                    End If
                    If Queacerdespues = 14 Then
                        efs.EfileConfirmado = 2
                    End If


                    If efs.Eileconfirmacionnum.Trim = "" Then
                        efs.EfileConfirmado = 0
                    End If

                    efs.nombreprograma = nombreprograma
                    efs.TSoftwareIdm = TSoftwareIdm

                    If separadora(2).Length > 4 Then
                        separadora(2) = separadora(2).Substring(0, 4)
                    End If

                    efs.EileFechaadicional = separadora(1) & "/" & separadora(0) & "/" & separadora(2)

                    werror = False

                    efs.guarda()

                    Call mandaaimprimir()


                Else
                    'no imprimo error 
                    werror = True
                    If MyResponse.ResponseCode = "-2100" Then
                        texto1 = "Error -2100 Al menos 1 de los parámetros enviados NO coincidió."
                        texto2 = MyResponse.ResponseMessage
                        werror = False
                    End If
                    If MyResponse.ResponseCode = "-2101" Then
                        texto1 = "Error -2101 la planilla del Seguro Social enviado NO se encontró."
                        texto2 = MyResponse.ResponseMessage
                        ' Clearing the stored number here makes the check below reset the status
                        ' to 0 and save the record.
                        efs.Eileconfirmacionnum = ""
                        werror = False
                    End If
                    If MyResponse.ResponseCode = "-2102" Then
                        texto1 = "Error -2102" & MyResponse.ReceiptNumber
                        texto2 = MyResponse.ResponseMessage
                        werror = False
                    End If

                    ' Runs after any failure code, so a record that never got a number is always
                    ' saved as not confirmed.
                    If efs.Eileconfirmacionnum = "" Then
                        efs.EfileConfirmado = 0
                        efs.guarda()
                    End If
                End If
                If MyResponse.ResponseCode Is Nothing Then
                    texto1 = "La coneccion esta fallando favor intente mas tarde "

                Else
                    If werror = True Then
                        Call codigoerr1(MyResponse.ResponseCode)
                        MsgBox(mensage1 & " " & mensage2 & " " & mensage3)

                    End If
                End If

            End If


        Catch ex As Exception
            ' Any exception in the login or lookup replaces the result with this text and shows
            ' the exception message.
            texto1 = "Error  de comunicacion"
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged

    End Sub

    Private Sub Formrecuperarconfirma_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Timer.Interval = 1000
        txtYear.Text = Ano
        ' The payer name is built from heading entries 24, 23, 22 and 29, in that order, separated
        ' by single spaces.
        txtPayerName.Text = heading(24) & " " & heading(23) & " " & heading(22) & " " & heading(29)
        txtSSN.Text = heading(28)


        ' Kind 9 fills the net refund and balance due, kind 10 only the gross refund, and kind 14
        ' leaves both boxes as they are.
        If Queacerdespues = 9 Then
            txtRefund.Text = efs.CantidadaReintNeto
            txtBalDue.Text = efs.BalancependdePago


        End If
        If Queacerdespues = 10 Then

            txtRefund.Text = efs.C65antidadaReintBruto

        End If

        If Queacerdespues = 14 Then
        End If

    End Sub

    ''' <summary>
    ''' Makes the confirmation PDF for kind 9 or 10 from heading and opens it in Acrobat Reader;
    ''' kind 14 does nothing.
    ''' </summary>
    Private Sub mandaaimprimir()
        Try
            Dim pasoscvivdualrefondableae As Boolean
            Dim tutoria As String

            If Queacerdespues = 9 Then
                Dim cvivdualrefondableae As New GarveMex.ClassPdfConfirmacEfile
                cvivdualrefondableae.Direcion_Generar_pdf = cc.DirecionDataI
                cvivdualrefondableae.Vercionestudiantyl = True
                cvivdualrefondableae.Servidor = Servidor
                cvivdualrefondableae.Clientid = clienteauasarse


                If werror = False Then
                    ' This replaces the cc.DirecionDataI path set just above with an empty path
                    ' before the PDF is made.
                    cvivdualrefondableae.Direcion_Generar_pdf = ""
                    tutoria = ""
                    pasoscvivdualrefondableae = False
                    ' Returns True when the PDF was made; pdf_generado then holds its path.
                    pasoscvivdualrefondableae = cvivdualrefondableae.Eflieconfirmado(heading, 1)
                    If pasoscvivdualrefondableae = True Then
                        ' The /p switch asks Acrobat Reader to print the file, not just open it.
                        tutoria = " /p " & cvivdualrefondableae.pdf_generado
                        Dim lanzador69 As New automlib.lasador_de_programas("AcroRd32.exe", tutoria, True, "")
                        pasoscvivdualrefondableae = lanzador69.Launch()
                    Else
                        MsgBox("Error = Es posible que el acrobat reader" & Chr(13) + Chr(10) & " tenga el anejo " & cvivdualrefondableae.pdf_generado & " abierto, " & Chr(13) + Chr(10) & " verificar y intentar de nuevo.??")
                    End If

                End If
                If werror = True Then

                    ' On a service error no PDF is made; the messages are passed to the object and
                    ' shown in a box.
                    cvivdualrefondableae.Mensage2 = mensage2

                    cvivdualrefondableae.Mensage3 = mensage3
                    MsgBox(mensage1 & " " & mensage2 & " " & mensage2)
                End If
            End If

            If Queacerdespues = 10 Then
                Dim cvivdualrefondableae As New GarveMex.ClassPdfConfirmacEfile
                cvivdualrefondableae.Direcion_Generar_pdf = cc.DirecionDataI
                cvivdualrefondableae.Vercionestudiantyl = True
                cvivdualrefondableae.Servidor = Servidor
                cvivdualrefondableae.Clientid = clienteauasarse

                If werror = False Then
                    cvivdualrefondableae.Direcion_Generar_pdf = ""
                    tutoria = ""
                    pasoscvivdualrefondableae = False
                    ' Kind 10 uses the credit variant of the confirmation PDF.
                    pasoscvivdualrefondableae = cvivdualrefondableae.Eflieconfirmadocreditop(heading, 1)
                    If pasoscvivdualrefondableae = True Then
                        ' When botongenerarxlm is set, the PDF is opened without the /p switch.
                        If botongenerarxlm Then
                            tutoria = cvivdualrefondableae.pdf_generado
                        Else
                            tutoria = " /p " & cvivdualrefondableae.pdf_generado
                        End If
                        Dim lanzador69 As New automlib.lasador_de_programas("AcroRd32.exe", tutoria, True, "")
                        pasoscvivdualrefondableae = lanzador69.Launch()

                    Else

                        MsgBox("Error = Es posible que el acrobat reader" & _
                          Chr(13) + Chr(10) & " tenga el anejo " & cvivdualrefondableae.pdf_generado & " abierto, " & Chr(13) + Chr(10) & " verificar y intentar de nuevo.??")
                    End If
                End If
                If werror = True Then

                    cvivdualrefondableae.Mensage2 = mensage2
                    cvivdualrefondableae.Mensage3 = mensage3
                    MsgBox(mensage1 & " " & mensage2 & " " & mensage2)
                End If


            End If
            If Queacerdespues = 14 Then

            End If

        Catch ex As Exception
            ' Failures in making or opening the PDF are passed to cc.trampa and not rethrown.
            cc.trampa(1, ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' The minutes.seconds clock of the search in Label12, as in Efile4, stopped at three minutes;
    ''' each tick also shows what the search has found so far.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' Worked example: after 65 ticks, i1 has rolled over once at 60, so i2 is 1 and i1 is 5,
        ' and the label reads "Tiempo =01.05".
        i1 = i1 + 1
        If i1 < 10 Then
            tSecond = "0" + i1.ToString
        Else
            tSecond = i1.ToString
        End If
        If tSecond = "60" Then
            i1 = 0
            tSecond = "00"
            i2 = i2 + 1
            If i2 < 10 Then
                tMinute = "0" & i2
            Else
                tMinute = i2.ToString
            End If
        End If
        ' tMinute stays empty until the first full minute, so the first 59 seconds show as "Tiempo
        ' =.05" and so on.
        Label12.Text = "Tiempo =" + tMinute + "." + tSecond
        If i2 > 2 Then
            Timer.Stop()
            i1 = 0
            i2 = 0
        End If
        TextBox1.Text = texto1
        TextBox2.Text = texto2
    End Sub

    ''' <summary>
    ''' After the search: stops the clock and shows the confirmation number and filing date, or the
    ''' message, that BackgroundWorker1_DoWork left in texto1 and texto2.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' Stops the clock even if three minutes have not passed, and resets the counters for the
        ' next search.
        Timer.Stop()
        i1 = 0
        i2 = 0
        progress.Visible = False
        TextBox1.Text = texto1
        TextBox2.Text = texto2
    End Sub

End Class
End Namespace
