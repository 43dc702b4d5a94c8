Imports System.Security
Imports Garmebex
Imports System.Runtime

Imports System.Xml.XPath

Namespace fenroria
''' <summary>
''' Load fills the filing-service globals from Queacerdespues and especialista. Pressing SI reveals
''' CONTINUAR, and CONTINUAR runs the qualification and hands off to the next screen. NO closes the
''' dialog, and Alt+K reveals the recovery button.
''' </summary>
Public Class Efile1
    Public verciongratis As Boolean
    Public teclado As System.Windows.Forms.Keys
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim form1 As Formesperar = Nothing
        Try
            ' These credential fields on efs are blanked on every run, so values left by an
            ' earlier attempt never reach this qualification.
            efs.USUARIO = ""
            efs.PALABRA_CLAVE = ""
            efs.Contrasena2 = ""
            ' The wait form is shown first, and DoEvents lets it paint before the Cualifica call
            ' blocks the UI thread.
            form1 = New Formesperar
            form1.Show()
            Application.DoEvents()
            Dim reintegracontrol As Boolean = False

            efs.ComoReintegra = 0


            ' A new ClassCualifica is built on each click, so a retry replaces whatever cualific
            ' held before.
            cualific = New ClassCualifica(Servidor, clienteauasarse, heading)
            cualific.Diaplanilla = Diaplanilla
            cualific.Ano = Ano

            ' Queacerdespues is mapped to TipoPlanilla1. For example, 9 becomes 2 and 10 becomes
            ' 1, while 14, 20, 21, 23 and 31 to 34 pass through unchanged. Any other value leaves
            ' TipoPlanilla1 as the new object has it.
            If Queacerdespues = 9 Then
                cualific.TipoPlanilla1 = 2

            End If
            If Queacerdespues = 14 Then
                cualific.TipoPlanilla1 = 14

            End If

            If Queacerdespues = 10 Then
                cualific.TipoPlanilla1 = 1

            End If
            If Queacerdespues = 20 Then
                cualific.TipoPlanilla1 = 20

            End If
            If Queacerdespues = 21 Then
                cualific.TipoPlanilla1 = 21

            End If
            If Queacerdespues = 23 Then
                cualific.TipoPlanilla1 = 23

            End If
            If Queacerdespues = 31 Then
                cualific.TipoPlanilla1 = 31

            End If
            If Queacerdespues = 32 Then
                cualific.TipoPlanilla1 = 32

            End If
            If Queacerdespues = 33 Then
                cualific.TipoPlanilla1 = 33

            End If
            If Queacerdespues = 34 Then
                cualific.TipoPlanilla1 = 34

            End If
            cualific.W2 = w2data


            cualific.efs = efs
            ' ESpecialista is set to "1" only for specialists; otherwise it keeps the value of the
            ' freshly built object.
            If especialista = True Then
                cualific.ESpecialista = "1"
            End If
            Dim porquenoentraerror() As String
            ' Cualifica fills porquenoentraerror and returns the Boolean that picks the next
            ' screen. The array is later handed as-is to the error list.
            reintegracontrol = cualific.Cualifica(porquenoentraerror)
            ' The year-end personal status read back from cualific is copied onto efs, so later
            ' screens see it through efs.Estadoprso.
            estadopersonalfinalano = cualific.estadopersonalfinalano
            efs.Estadoprso = estadopersonalfinalano
            If Queacerdespues = 9 Then


            End If


            ' When muestrabotones is True, the error list is shown and reintegracontrol is forced
            ' True. Both the error list and the payment-date screen then open.
            If muestrabotones = True Then
                Dim formerrores As New Formerrorotcuali
                formerrores.porqu = porquenoentraerror
                formerrores.MdiParent = Me.MdiParent
                formerrores.Show()
                reintegracontrol = True
            End If


            ' For example, Cualifica returning True opens fechadepagocotejo, and False opens only
            ' Formerrorotcuali. Either form shares this dialog's MdiParent.
            If reintegracontrol = True Then
                Dim reinteproce As New fechadepagocotejo
                reinteproce.MdiParent = Me.MdiParent
                reinteproce.Show()

            Else
                Dim formerrores As New Formerrorotcuali
                formerrores.porqu = porquenoentraerror
                formerrores.MdiParent = Me.MdiParent
                formerrores.Show()


            End If

            ' The wait form and this dialog close only after the next form is shown.
            form1.Close()
            Me.Close()

        Catch ex As Exception
            ' Any exception in the run is reported and the dialog closes, so a retry means
            ' reopening it.
            If form1 IsNot Nothing Then form1.Close()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Planillas.example ")
            Me.Close()
        End Try

    End Sub
    
    Private Sub Efile1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' tipoformaParaRecupera becomes 0 for the credit return (10) and 2 for the long form
            ' (14); the short-form setup below sets 1. Other values leave it as it was.
            If Queacerdespues = 10 Then
                tipoformaParaRecupera = 0
            End If
            If Queacerdespues = 14 Then
                tipoformaParaRecupera = 2
            End If

            ' A blank confirmation number resets EfileConfirmado to 0, so the return counts as not
            ' yet confirmed.
            If efs.Eileconfirmacionnum.Trim = "" Then
                efs.EfileConfirmado = 0
            End If

            ' Long-form setup. It sets the vendor id, password, Idm, certificate and program name,
            ' then overwrites them all with the specialist set when especialista is True.
            If Queacerdespues = 14 Then
                tipoformaParaRecupera = 2
                Label2.Text = "RADICANDO FORMA LARGA - VERSION INDIVIDUAL"
                tipoformaParaRecuperaT = 2

                TSoftwareVendorId = "YOUR_VENDOR_ID"
                TSoftwareVendorPassword = "YOUR_VENDOR_PASSWORD"
                TSoftwareIdm = "19"
                nombreprograma = "Tributa Lite - Individuo"
                TSoftwareCertificate = "YOUR_LONGFORM_CERTIFICATE"
                TFormVersion = "Forma Larga 2012"
                If especialista = True Then
                    versionprueva = False
                    Label2.Text = "RADICANDO FORMA LARGA - VERSION ESPECIALISTA"
                    TSoftwareVendorId = "YOUR_SPECIALIST_VENDOR_ID"
                    TSoftwareVendorPassword = "YOUR_SPECIALIST_VENDOR_PASSWORD"
                    TSoftwareIdm = "9"
                    nombreprograma = "Tributa Individuo - Especialista"
                    TSoftwareCertificate = "YOUR_SPECIALIST_LONGFORM_CERTIFICATE"
                    especialista = True

                End If
            End If
            ' Button4, which wipes the saved e-file state, is shown only when muestrabotones is
            ' True.
            If muestrabotones = True Then
                Button4.Visible = True
            End If

            ' Short-form setup, with the same individual-then-specialist override as the long form
            ' but with short-form certificates.
            If Queacerdespues = 9 Then
                tipoformaParaRecupera = 1
                tipoformaParaRecuperaT = 1
                Label2.Text = "RADICANDO FORMA CORTA - VERSION INDIVIDUAL"
                TSoftwareVendorId = "YOUR_VENDOR_ID"
                TSoftwareVendorPassword = "YOUR_VENDOR_PASSWORD"
                TSoftwareIdm = "19"
                nombreprograma = "Tributa Lite - Individuo"
                TSoftwareCertificate = "YOUR_SHORTFORM_CERTIFICATE"
                TFormVersion = "ShortForm2012"
                If especialista = True Then
                    versionprueva = False
                    Label2.Text = "RADICANDO FORMA CORTA - VERSION ESPECIALISTA"
                    TSoftwareVendorId = "YOUR_SPECIALIST_VENDOR_ID"
                    TSoftwareVendorPassword = "YOUR_SPECIALIST_VENDOR_PASSWORD"
                    TSoftwareIdm = "9"
                    nombreprograma = "Tributa Individuos - Especialista"
                    TSoftwareCertificate = "YOUR_SPECIALIST_SHORTFORM_CERTIFICATE"
                    especialista = True

                End If
            End If
            ' The credit path always sets versionprueva to True. The forms above set it to False
            ' only in specialist mode.
            If Queacerdespues = 10 Then

                versionprueva = True
                tipoformaParaRecuperaT = 0
                Label2.Text = "RADICANDO CREDITO 65 - VERSION INDIVIDUAL"
                nombreprograma = "Tributa Lite - Individuo"
                TSoftwareVendorId = "YOUR_FREE_VENDOR_ID"
                TSoftwareVendorPassword = "YOUR_FREE_VENDOR_PASSWORD"
                TSoftwareIdm = "19"
                TSoftwareCertificate = "YOUR_CREDIT_CERTIFICATE"
                TFormVersion = "Planilla de Créditos"
                If especialista = True Then
                    Label2.Text = "RADICANDO CREDITO 65 - VERSION ESPECIALISTA"
                    especialista = True
                    nombreprograma = "Tributa Individuos - Especialista"
                    TSoftwareVendorId = "YOUR_SPECIALIST_CREDIT_VENDOR_ID"
                    TSoftwareVendorPassword = "YOUR_SPECIALIST_CREDIT_VENDOR_PASSWORD"
                    TSoftwareIdm = "9"
                    TSoftwareCertificate = "YOUR_SPECIALIST_CREDIT_CERTIFICATE"

                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Planillas.example ")
        End Try
    End Sub

    ''' <summary>
    ''' SI is the only way to reveal CONTINUAR, so qualification cannot start until the disclaimer
    ''' is accepted.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Button1.Visible = True
    End Sub

    ''' <summary>
    ''' NO closes the dialog without touching efs or the filing globals.
    ''' </summary>
    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button2.Click

        Me.Close()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' Clears every e-file result field on efs, including the confirmation number and payment date.
    ''' It then persists them with efs.guarda and shows f1.horahuy.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        efs.ComoReintegra = 0
        efs.Exitosoef = ""
        efs.EileUltimomensaje = ""
        efs.EileFechaadicional = ""
        efs.EfileConfirmado = 0
        efs.AprobacionACH1sy2no0noescojido = ""
        efs.Eileconfirmacionnum = ""
        efs.fechapagoarealisar = ""
        efs.guarda()
        MsgBox(f1.horahuy)


    End Sub

    Private Sub RadioButton7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub radioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' The recovery form takes this dialog's MdiParent, then this dialog closes.
        Dim Form2NUE As New Formrecuperarconfirm2a
        Form2NUE.MdiParent = MdiParent
        Form2NUE.Show()
        Me.Close()
        
    End Sub

    ''' <summary>
    ''' KeyPreview is set to True on the form, so Alt+K reaches this handler even when a button has
    ''' focus. Once shown, Button5 stays visible until the form closes.
    ''' </summary>
    Private Sub Efile1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Alt + K 
        If e.Alt = True And e.KeyCode = Keys.K Then
            Button5.Visible = True
        End If
    End Sub

End Class
End Namespace
