Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit
Imports fenroria

' The screens share the module's globals, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The e-file jobs, each from the main window on a client saved in a new data folder, against the
''' stand-in services that tests/run.sh starts. The message boxes on the paths taken are closed as
''' they open, and their texts kept in avisos.
''' </summary>
Public Class EfileTests
    Implements IDisposable

    Private ReadOnly avisos As New List(Of String)
    Private WithEvents cierramensajes As New Windows.Forms.Timer With {.Interval = 50}
    Private principal As Formprincipal
    ' A new taxpayer each run, since the agency's records outlive the tests.
    Private ReadOnly ssn As String = "5" & New Random().Next(10000000, 99999999).ToString()
    Private ReadOnly lector As String = Path.GetTempFileName()

    Public Sub New()
        Configuracion.aplica()
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        ' The validators' schemas are in the program's folder; the receipts are written there.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Environment.SetEnvironmentVariable("PDF_READER_LOG", lector)
        cierramensajes.Start()
    End Sub

    ''' <summary>
    ''' Saves client 1234 of a new data folder: the intro record (its name, SSN and address, and the
    ''' answers the qualification asks for when contesta), the W2 and short-form records and the e-file record with
    ''' the tax due and the credit; then opens the main window on it for the return tipo of the year
    ''' 2025. The postal address is standard unless written as a person would (apartado). estado 1 to 3
    ''' is the short-form filing status, with a spouse on the intro record.
    ''' </summary>
    Private Sub inicia(ByVal tipo As Integer, Optional ByVal contesta As Boolean = True, Optional ByVal deuda As String = "", Optional ByVal apartado As Boolean = False, Optional ByVal estado As Integer = 0, Optional ByVal credito As String = "")
        If principal IsNot Nothing Then principal.Dispose()
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim c As New automlib.Cautom
        Dim dt As New automlib.Clasedata
        Dim h(250) As String
        For i As Integer = 0 To 250 : h(i) = "" : Next
        h(24) = "JUAN" : h(23) = "A" : h(22) = "DEL PUEBLO" : h(29) = "RIVERA"
        h(28) = ssn.Substring(0, 3) & "-" & ssn.Substring(3, 2) & "-" & ssn.Substring(5)
        h(4) = "PO BOX 100" : h(76) = "SAN JUAN" : h(74) = "PR" : h(6) = "00902"
        If apartado Then h(4) = "apartado 100" : h(76) = "san juan" : h(74) = "puerto rico"
        h(7) = "CALLE 1" : h(75) = "SAN JUAN" : h(3) = "00901" : h(27) = "a@b.com"
        If estado > 0 Then h(43) = "MARIA" : h(46) = "581-11-2222"
        If contesta Then
            h(10) = "660000001" : h(37) = "JUAN DEL PUEBLO" : h(163) = "PRCORP" : h(40) = "1" : h(20) = "US-PR" : h(45) = "1"
            h(12) = "01" : h(13) = "01" : h(14) = "2025" : h(21) = "31" : h(16) = "12" : h(15) = "2025"
            h(17) = "2010" : h(18) = "05" : h(19) = "10"
            Dim partexii(699) As String
            For i As Integer = 0 To 699 : partexii(i) = "" : Next
            partexii(310) = "7875551234" : partexii(311) = "JUAN DEL PUEBLO" : partexii(313) = "a@b.com"
            For Each i As Integer In New Integer() {548, 579, 585, 512, 513, 590, 557, 560, 561, 564, 565, 566, 567, 568, 569, 570, 571, 644, 575, 576, 577, 659}
                partexii(i) = "1"
            Next
            c.Guardadatabin(partexii, "1234" & dt.FormaCorp1, carpeta)
        End If
        c.GuardadatabinI(h, "1234" & dt.Intro, carpeta)
        c.GuardadatabinI(New String(152) {}, "1234" & dt.W2data, carpeta)
        Dim corta() As String = Enumerable.Repeat("", 400).ToArray()
        If estado > 0 Then corta(&H4C + estado) = "1"
        c.GuardadatabinI(corta, "1234" & dt.FCortaEF, carpeta)
        Dim ef As New automlib.Efiledataextra(carpeta, "1234")
        ef.DeudaContributiva = deuda
        ef.C65antidadaReintBruto = credito
        ef.guarda()
        Formprincipal.cargacliente(carpeta, "1234", tipo, "2025")
        principal = New Formprincipal
        principal.Show()
    End Sub

    Private Sub cierramensajes_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles cierramensajes.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                avisos.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Lets the screens and the workers run until hecho, for at most a minute.</summary>
    Private Shared Sub espera(ByVal hecho As Func(Of Boolean))
        Dim hasta As DateTime = DateTime.Now.AddSeconds(60)
        While Not hecho() AndAlso DateTime.Now < hasta
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Assert.True(hecho())
    End Sub

    Private Function pantalla(Of T As Form)() As T
        Return principal.MdiChildren.OfType(Of T)().Single()
    End Function

    Private Function abierta(Of T As Form)() As Boolean
        Return principal.MdiChildren.OfType(Of T)().Any()
    End Function

    Private Shared Function control(Of T As Control)(ByVal f As Form, ByVal nombre As String) As T
        Return CType(f.Controls.Find(nombre, True).Single(), T)
    End Function

    Private Shared Sub pulsa(ByVal f As Form, ByVal boton As String)
        control(Of Button)(f, boton).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Runs a handler that the screen runs on an event a test can't raise (Leave, KeyDown).</summary>
    Private Shared Sub dispara(ByVal f As Form, ByVal handler As String, ByVal e As EventArgs)
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {f, e})
    End Sub

    ''' <summary>From the menu through the address, kept as on the intro screen, to the accepted disclaimer.</summary>
    Private Function descargo() As Efile1
        principal.FormadreesstandarMenu.PerformClick()
        pulsa(pantalla(Of Formadreesstandar)(), "Button1")
        pulsa(pantalla(Of Efile1)(), "Button3")
        Return pantalla(Of Efile1)()
    End Function

    ''' <summary>Registers usuario (with pin when given) on efile25, and waits for the agency's answer.</summary>
    Private Function registra(ByVal registro As efile25, ByVal usuario As String, Optional ByVal pin As String = Nothing) As efile25
        control(Of TextBox)(registro, "textBox1").Text = usuario
        control(Of TextBox)(registro, "textBox2").Text = "Clave2025"
        control(Of TextBox)(registro, "textBox3").Text = "Clave2025"
        control(Of TextBox)(registro, "TextBox8").Text = "1500"
        control(Of TextBox)(registro, "TextBox7").Text = pin
        pulsa(registro, If(pin Is Nothing, "Button3", "Button5"))
        espera(Function() Not control(Of ProgressBar)(registro, "progress").Visible)
        Return registro
    End Function

    Private Shared Sub entra(ByVal envio As Efile4, ByVal usuario As String, ByVal clave As String)
        control(Of TextBox)(envio, "textBox1").Text = usuario
        control(Of TextBox)(envio, "textBox2").Text = clave
        pulsa(envio, "button3")
        espera(Function() Not control(Of Button)(envio, "Button8").Visible)
    End Sub

    ''' <summary>Logs usuario in on Efile4, sends the return and waits for the answer.</summary>
    Private Function envia(ByVal envio As Efile4, ByVal usuario As String, ByVal boton As String) As Efile4
        entra(envio, usuario, "Clave2025")
        pulsa(envio, boton)
        espera(Function() Not control(Of ProgressBar)(envio, "progress").Visible)
        Return envio
    End Function

    ''' <summary>
    ''' From the accepted disclaimer of a return without tax due through the qualification, the
    ''' payment data and the signature to the choice of registering or sending.
    ''' </summary>
    Private Function escoge(ByVal descargo1 As Efile1) As Formescojerregistroocontinuar
        pulsa(descargo1, "Button1")
        pulsa(pantalla(Of fechadepagocotejo)(), "Button4")
        pulsa(pantalla(Of firmaelectronica)(), "Button1")
        Return pantalla(Of Formescojerregistroocontinuar)()
    End Function

    ''' <summary>
    ''' The whole flow from the address (or from the accepted disclaimer descargo1) on: to the choice,
    ''' registration of usuario, then login and send with the button boton.
    ''' </summary>
    Private Function radica(ByVal usuario As String, ByVal boton As String, Optional ByVal descargo1 As Efile1 = Nothing) As Efile4
        pulsa(escoge(If(descargo1, descargo())), "Button1")
        pulsa(registra(pantalla(Of efile25)(), usuario), "Button2")
        pulsa(pantalla(Of Formescojerregistroocontinuar)(), "Button2")
        Return envia(pantalla(Of Efile4)(), usuario, boton)
    End Function

    ''' <summary>The PDF exists and shows the text.</summary>
    Private Shared Sub muestra(ByVal pdf As String, ByVal texto As String)
        Dim pagina As Byte() = New iTextSharp.text.pdf.PdfReader(pdf).GetPageContent(1)
        Assert.Contains("(" & texto & ")", Text.Encoding.GetEncoding(1252).GetString(pagina))
    End Sub

    ''' <summary>Waits until the PDF reader stand-in has been asked to print the file veces times.</summary>
    Private Sub imprime(ByVal pdf As String, ByVal veces As Integer)
        espera(Function() File.ReadAllLines(lector).Count(Function(l) l.EndsWith(" print " & pdf)) = veces)
    End Sub

    <Fact>
    Public Sub AddressIsCheckedAndTheSuggestionOrTheIntroAddressIsKept()
        inicia(9, apartado:=True)
        principal.FormadreesstandarMenu.PerformClick()
        Dim direccion As Formadreesstandar = pantalla(Of Formadreesstandar)()
        Assert.Equal("PO BOX 100", control(Of TextBox)(direccion, "TextBox4").Text)
        Assert.Equal("SAN JUAN PR 00902 ", control(Of TextBox)(direccion, "TextBox2").Text)
        pulsa(direccion, "Button2")
        Assert.Equal("PO BOX 100", heading(4))
        Assert.Equal("PO BOX 100", cc.BinRecordLectorI("1234" & dt.Intro, Servidor)(4))
        Assert.False(abierta(Of Formadreesstandar)())
        Assert.True(abierta(Of Efile1)())

        ' An apartment number with # reaches the service whole; an address it can't verify is
        ' neither taken nor saved.
        inicia(9)
        heading(5) = "APT #4"
        principal.FormadreesstandarMenu.PerformClick()
        direccion = pantalla(Of Formadreesstandar)()
        Assert.Equal("APT #4", control(Of TextBox)(direccion, "TextBox3").Text)
        heading(76) = ""
        pulsa(direccion, "Button1")
        principal.FormadreesstandarMenu.PerformClick()
        direccion = pantalla(Of Formadreesstandar)()
        Assert.Equal("ADDRESS NOT VERIFIED", control(Of TextBox)(direccion, "TextBox4").Text)
        pulsa(direccion, "Button2")
        Assert.Equal("PO BOX 100", heading(4))
        Assert.Equal("SAN JUAN", cc.BinRecordLectorI("1234" & dt.Intro, Servidor)(76))

        ' The long form on a copy that is not activated: the notice, never the disclaimer.
        inicia(14, apartado:=True)
        principal.FormadreesstandarMenu.PerformClick()
        pulsa(pantalla(Of Formadreesstandar)(), "Button1")
        Assert.Equal("apartado 100", heading(4))
        Assert.True(abierta(Of Formavisoa)())
        Assert.False(abierta(Of Efile1)())
        pulsa(pantalla(Of Formavisoa)(), "Button1")
        Assert.Empty(principal.MdiChildren)
    End Sub

    <Fact>
    Public Sub DisclaimerAndQualificationLeadToThePaymentDataOrToTheReasons()
        inicia(9)
        pulsa(descargo(), "Button1")
        Assert.True(abierta(Of fechadepagocotejo)())
        Assert.False(abierta(Of Efile1)())

        inicia(9, contesta:=False)
        pulsa(descargo(), "Button1")
        Assert.False(abierta(Of fechadepagocotejo)())
        Assert.Contains(pantalla(Of Formerrorotcuali)().ListBox1.Items.Cast(Of String)(), Function(r) r.StartsWith("Falta Contestar"))
    End Sub

    ''' <summary>The spouse is on the payment data (and the status kept in efs) only with filing status 1.</summary>
    <Fact>
    Public Sub PaymentDataShowsTheSpouseOfAJointReturn()
        inicia(9, deuda:="1200", estado:=1)
        pulsa(descargo(), "Button1")
        Dim pago As fechadepagocotejo = pantalla(Of fechadepagocotejo)()
        Assert.True(control(Of TextBox)(pago, "TextBox8").Visible)
        Assert.StartsWith("MARIA", control(Of TextBox)(pago, "TextBox8").Text)
        Assert.Equal("581-11-2222", control(Of TextBox)(pago, "TextBox15").Text)
        Assert.Equal("1", efs.Estadoprso)

        inicia(9, deuda:="1200", estado:=3)
        pulsa(descargo(), "Button1")
        Assert.False(control(Of TextBox)(pantalla(Of fechadepagocotejo)(), "TextBox15").Visible)
        Assert.Equal("3", efs.Estadoprso)
    End Sub

    <Fact>
    Public Sub PaymentDataRefusesABadRoutingNumberAndADateOutOfRange()
        inicia(9, deuda:="1200")
        pulsa(descargo(), "Button1")
        Dim pago As fechadepagocotejo = pantalla(Of fechadepagocotejo)()
        Dim ayer As DateTime = DateTime.Today.AddDays(-1)
        control(Of TextBox)(pago, "TextBox2").Text = "1200"
        control(Of TextBox)(pago, "textBox1").Text = ayer.Month.ToString()
        control(Of TextBox)(pago, "TextBox3").Text = ayer.Day.ToString()
        control(Of TextBox)(pago, "TextBox4").Text = ayer.Year.ToString()
        control(Of TextBox)(pago, "TextBox7").Text = "12345678"
        control(Of TextBox)(pago, "TextBox6").Text = "12345678"
        control(Of TextBox)(pago, "textBox93").Text = "JUAN DEL PUEBLO"
        control(Of CheckBox)(pago, "checkBox1").Checked = True
        control(Of TextBox)(pago, "TextBox5").Text = "123456789"
        dispara(pago, "TextBox5_Leave", EventArgs.Empty)
        Assert.Equal("", control(Of TextBox)(pago, "TextBox5").Text)

        ' The first CONTINUAR asks for the ACH authorization.
        pulsa(pago, "Button4")
        pulsa(pantalla(Of FormAUTORISAPAGOach)(), "Button1")
        Assert.Equal("1", efs.AprobacionACH1sy2no0noescojido)
        pulsa(pago, "Button4")
        Assert.Contains("Numero de Ruta no concuerda", avisos)
        Assert.Contains("Favor entrar Fecha Valida", avisos)
        Assert.False(abierta(Of firmaelectronica)())

        control(Of TextBox)(pago, "TextBox5").Text = "021000021"
        dispara(pago, "TextBox5_Leave", EventArgs.Empty)
        avisos.Clear()
        pulsa(pago, "Button4")
        Assert.Equal({"Favor entrar Fecha Valida"}, avisos)
        Assert.False(abierta(Of firmaelectronica)())

        control(Of TextBox)(pago, "TextBox3").Text = DateTime.Today.Day.ToString()
        control(Of TextBox)(pago, "textBox1").Text = DateTime.Today.Month.ToString()
        control(Of TextBox)(pago, "TextBox4").Text = DateTime.Today.Year.ToString()
        pulsa(pago, "Button4")
        Assert.True(abierta(Of firmaelectronica)())
        Dim guardado As New automlib.Efiledataextra(Servidor, "1234")
        Assert.Equal("021000021", guardado.Numeroderuta)
        Assert.Equal("1200", guardado.pagoaefectuarElectr)
        Assert.Equal(DateTime.Today.ToString("yyyy-MM-dd"), guardado.fechapagoarealisar)
    End Sub

    <Fact>
    Public Sub UserIsRegisteredWithAndWithoutPin()
        inicia(9)
        pulsa(escoge(descargo()), "Button1")
        Dim registro As efile25 = registra(pantalla(Of efile25)(), "sinpin" & ssn)
        Assert.Equal("0", control(Of TextBox)(registro, "TextBox4").Text)
        Assert.StartsWith("R", control(Of TextBox)(registro, "TextBox6").Text)
        Assert.True(efs.ConfirmaElUsUario)
        Assert.Equal("sinpin" & ssn, efs.USUARIO)
        ' The registration receipt (TributaLib's) shows the agency's receipt number.
        pulsa(registro, "Button4")
        muestra("ConfirmEfile.pdf", control(Of TextBox)(registro, "TextBox6").Text)

        ' Each registration on the screen anew, from the choice that OK goes back to: a send hides
        ' the other button.
        pulsa(registro, "Button2")
        pulsa(pantalla(Of Formescojerregistroocontinuar)(), "Button1")
        registro = registra(pantalla(Of efile25)(), "conpin" & ssn, "P" & ssn)
        Assert.Equal("0", control(Of TextBox)(registro, "TextBox4").Text)
        Assert.Equal("conpin" & ssn, efs.USUARIO)

        ' The agency's refusal is shown with its code.
        pulsa(registro, "Button2")
        pulsa(pantalla(Of Formescojerregistroocontinuar)(), "Button1")
        registro = registra(pantalla(Of efile25)(), "corto", "Q" & ssn)
        Assert.Equal("Error # -903", control(Of TextBox)(registro, "TextBox4").Text)

        ' The refund box comes back as it was left: checked, then unchecked.
        control(Of CheckBox)(registro, "CheckBox1").Checked = True
        pulsa(registro, "Button2")
        pulsa(pantalla(Of Formescojerregistroocontinuar)(), "Button1")
        registro = pantalla(Of efile25)()
        Assert.True(control(Of CheckBox)(registro, "CheckBox1").Checked)
        control(Of CheckBox)(registro, "CheckBox1").Checked = False
        pulsa(registro, "Button2")
        pulsa(pantalla(Of Formescojerregistroocontinuar)(), "Button1")
        Assert.False(control(Of CheckBox)(pantalla(Of efile25)(), "CheckBox1").Checked)
    End Sub

    ''' <summary>
    ''' The short form sent and its receipt printed; then the confirmation, lost on this computer,
    ''' found again at the agency and printed, and printed once more.
    ''' </summary>
    <Fact>
    Public Sub ShortFormIsSentAndItsConfirmationFoundAgain()
        inicia(9)
        Dim envio As Efile4 = radica("corta" & ssn, "Button7")
        Dim numero As String = control(Of TextBox)(envio, "textBox6").Text
        Assert.Matches("^\d{12}$", numero)
        Assert.Equal(1, efs.EfileConfirmado)
        Assert.Equal(numero, New automlib.Efiledataextra(Servidor, "1234").Eileconfirmacionnum)
        muestra(heading(28) & "ConfirmEfile.pdf", numero)
        imprime(heading(28) & "ConfirmEfile.pdf", 1)

        efs.Eileconfirmacionnum = ""
        efs.EfileConfirmado = 0
        efs.guarda()
        Dim descargo1 As Efile1 = descargo()
        dispara(descargo1, "Efile1_KeyDown", New KeyEventArgs(Keys.Alt Or Keys.K))
        pulsa(descargo1, "Button5")
        Dim busqueda As Formrecuperarconfirm2a = pantalla(Of Formrecuperarconfirm2a)()
        pulsa(busqueda, "Button1")
        espera(Function() Not busqueda.progress.Visible)
        Assert.Equal(numero, busqueda.TextBox1.Text)
        Assert.Equal(numero, New automlib.Efiledataextra(Servidor, "1234").Eileconfirmacionnum)
        Assert.Equal(1, efs.EfileConfirmado)
        imprime(heading(28) & "ConfirmEfile.pdf", 2)
        pulsa(busqueda, "Button2")
        imprime(heading(28) & "ConfirmEfile.pdf", 3)
    End Sub

    <Fact>
    Public Sub CreditReturnIsSentAndItsReceiptPrinted()
        inicia(10, credito:="450")
        Dim envio As Efile4 = radica("credito" & ssn, "Button5")
        Dim numero As String = control(Of TextBox)(envio, "textBox6").Text
        Assert.Matches("^\d{12}$", numero)
        Assert.Equal(3, efs.EfileConfirmado)
        muestra(heading(28) & "ConfirmCredito.pdf", numero)
        muestra(heading(28) & "ConfirmCredito.pdf", "450")
        imprime(heading(28) & "ConfirmCredito.pdf", 1)
        ' IMPRIMIR prints the credit receipt again.
        pulsa(envio, "Button9")
        imprime(heading(28) & "ConfirmCredito.pdf", 2)

        ' A wrong password: the login fails with the agency's code, and IMPRIMIR then prints its
        ' log with the agency's message through TributaLib's receipt.
        entra(envio, "credito" & ssn, "otra")
        Assert.Equal("FALLO LOGIN Error # -101", envio.textBox3.Text)
        pulsa(envio, "Button9")
        muestra("ConfirmEfile.pdf", "El nombre de usuario")
    End Sub

    <Fact>
    Public Sub LongFormIsSentBehindTheActivationCheck()
        inicia(14)
        ' The long form's screens begin behind the activation check: the disclaimer opened directly.
        Dim descargo1 As New Efile1 With {.MdiParent = principal}
        descargo1.Show()
        pulsa(descargo1, "Button3")
        Dim envio As Efile4 = radica("larga" & ssn, "Button7", descargo1)
        Assert.Equal(2, efs.EfileConfirmado)
        muestra(heading(28) & "ConfirmEfile.pdf", control(Of TextBox)(envio, "textBox6").Text)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        cierramensajes.Dispose()
        File.Delete(lector)
        If principal IsNot Nothing Then principal.Dispose()
    End Sub

End Class
