Imports System.Runtime.CompilerServices

<Assembly: InternalsVisibleTo("App.Tests")>

Namespace fenroria
''' <summary>
''' The program's start and main window: the MDI parent of the e-file screens and the print
''' screens, opened for the client and return that the command line names.
''' </summary>
Public Class Formprincipal

    ''' <summary>
    ''' App.exe data-folder client return-type year, as the program that chose the client hands
    ''' them over. Return type (Queacerdespues): 9 short form, 10 credit return, 14 long form.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main(ByVal args() As String)
        If args.Length < 4 Then
            Console.Error.WriteLine("App.exe <carpeta de datos> <cliente> <tipo de planilla: 9, 10 o 14> <año>")
            Return
        End If
        cargacliente(args(0), args(1), Val(args(2)), args(3))
        Application.EnableVisualStyles()
        Application.Run(New Formprincipal)
    End Sub

    ''' <summary>
    ''' Sets the module's client and return, and loads the client's intro record (heading), W2 data
    ''' and e-file record (efs) from the record store in the data folder.
    ''' </summary>
    Friend Shared Sub cargacliente(ByVal carpeta As String, ByVal cliente As String, ByVal tipo As Integer, ByVal anoplanilla As String)
        Servidor = carpeta
        clienteauasarse = cliente
        Queacerdespues = tipo
        Ano = anoplanilla
        Dim record() As String = cc.BinRecordLectorI(clienteauasarse & dt.Intro, Servidor)
        If record IsNot Nothing Then heading = record
        record = cc.BinRecordLectorI(clienteauasarse & dt.W2data, Servidor)
        If record IsNot Nothing Then w2data = record
        efs = New automlib.Efiledataextra(Servidor, clienteauasarse)
    End Sub

    Private Sub Formprincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = Text & "  " & clienteauasarse
    End Sub

    ''' <summary>Shows a screen as a child of this window, where the screens it opens stay too.</summary>
    Private Sub abre(ByVal pantalla As Form)
        pantalla.MdiParent = Me
        pantalla.Show()
    End Sub

    ''' <summary>
    ''' The e-file: the address check, which leads on to the disclaimer, the payment data, the
    ''' signature and then the registration or the sending.
    ''' </summary>
    Private Sub FormadreesstandarMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormadreesstandarMenu.Click
        abre(New Formadreesstandar)
    End Sub

    ''' <summary>
    ''' The print screens get the same client: its data folder, id and year, its e-file status and
    ''' receipt (efs), and TipoPlanilla 1, the individual return whose records the I readers read;
    ''' the conduit and partnership screens print entities' returns, TipoPlanilla 2.
    ''' </summary>
    Private Sub ImpresionMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresionMenu.Click
        abre(New GarveMex.Impresion With {.Servidor = Servidor, .Clientid = clienteauasarse, .Ano = Ano, .TipoPlanilla = 1, .Eileconfirmacionnum = efs.Eileconfirmacionnum, .EFFechaHoradeRadicacion = efs.EFFechaHoradeRadicacion})
    End Sub

    Private Sub ImpresionConductoMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresionConductoMenu.Click
        abre(New GarveMex.ImpresionConducto With {.Servidor = Servidor, .Clientid = clienteauasarse, .Ano = Ano, .TipoPlanilla = 2, .EfileConfirmado = efs.EfileConfirmado, .Eileconfirmacionnum = efs.Eileconfirmacionnum, .EFFechaHoradeRadicacion = efs.EFFechaHoradeRadicacion})
    End Sub

    Private Sub ImpresionSociedadesMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresionSociedadesMenu.Click
        abre(New GarveMex.ImpresionSociedades With {.Servidor = Servidor, .Clientid = clienteauasarse, .Ano = Ano, .TipoPlanilla = 2, .EfileConfirmado = efs.EfileConfirmado, .Eileconfirmacionnum = efs.Eileconfirmacionnum, .EFFechaHoradeRadicacion = efs.EFFechaHoradeRadicacion})
    End Sub

    Private Sub PrintCortaEFMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintCortaEFMenu.Click
        abre(New GarveMex.PrintCortaEF With {.Servidor = Servidor, .Clientid = clienteauasarse, .Ano = Ano, .TipoPlanilla = 1, .EfileConfirmado = efs.EfileConfirmado, .Eileconfirmacionnum = efs.Eileconfirmacionnum, .EFFechaHoradeRadicacion = efs.EFFechaHoradeRadicacion})
    End Sub

    Private Sub PrintLarga94Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintLarga94Menu.Click
        abre(New GarveMex.PrintLarga94 With {.Servidor = Servidor, .Clientid = clienteauasarse, .Ano = Ano, .TipoPlanilla = 1, .EfileConfirmado = efs.EfileConfirmado, .Eileconfirmacionnum = efs.Eileconfirmacionnum, .EFFechaHoradeRadicacion = efs.EFFechaHoradeRadicacion})
    End Sub

    Private Sub PrintfidecomisosMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintfidecomisosMenu.Click
        abre(New GarveMex.Printfidecomisos With {.Servidor = Servidor, .Clientid = clienteauasarse, .Ano = Ano, .TipoPlanilla = 1, .EfileConfirmado = efs.EfileConfirmado, .Eileconfirmacionnum = efs.Eileconfirmacionnum, .EFFechaHoradeRadicacion = efs.EFFechaHoradeRadicacion})
    End Sub

    Private Sub FormhaciendaMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormhaciendaMenu.Click
        abre(New GarveMex.Formhacienda With {.Servidor = Servidor, .Clientid = clienteauasarse})
    End Sub

End Class
End Namespace
