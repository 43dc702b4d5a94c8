Imports System.IO
Imports System.Linq
Imports System.Windows.Forms
Imports Xunit
Imports fenroria

''' <summary>The start and its main window, as Formprincipal.Main joins them.</summary>
Public Class AppTests

    Public Sub New()
        Configuracion.aplica()
    End Sub

    ''' <summary>A new data folder with client 1234's intro, W2 and e-file records.</summary>
    Private Shared Function clienteguardado() As String
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim c As New automlib.Cautom
        Dim dt As New automlib.Clasedata
        Dim intro(162) As String
        intro(24) = "JUAN"
        intro(28) = "123-45-6789"
        c.GuardadatabinI(intro, "1234" & dt.Intro, carpeta)
        Dim w2(152) As String
        w2(1) = "PATRONO"
        c.GuardadatabinI(w2, "1234" & dt.W2data, carpeta)
        Dim ef As New automlib.Efiledataextra(carpeta, "1234")
        ef.Eileconfirmacionnum = "R-77"
        ef.guarda()
        Return carpeta
    End Function

    <Fact>
    Public Sub MainWindowOpensWithTheClientsDataLoaded()
        Dim carpeta As String = clienteguardado()
        Formprincipal.cargacliente(carpeta, "1234", 14, "2015")
        Using f As New Formprincipal
            f.Show()
            Assert.True(f.IsMdiContainer)
            Assert.EndsWith("1234", f.Text)
        End Using
        Assert.Equal(carpeta, Servidor)
        Assert.Equal(14, Queacerdespues)
        Assert.Equal("2015", Ano)
        Assert.Equal("JUAN", heading(24))
        Assert.Equal("123-45-6789", heading(28))
        Assert.Equal("PATRONO", w2data(1))
        Assert.Equal("R-77", efs.Eileconfirmacionnum)
    End Sub

    <Fact>
    Public Sub EachMenuEntryOpensItsScreenAsAnMdiChild()
        Formprincipal.cargacliente(clienteguardado(), "1234", 9, "2015")
        Using f As New Formprincipal
            f.Show()
            Dim entradas = f.MenuEfile.DropDownItems.Cast(Of ToolStripItem)().Concat(f.MenuImpresion.DropDownItems.Cast(Of ToolStripItem)()).ToList()
            Assert.NotEmpty(entradas)
            For Each entrada As ToolStripItem In entradas
                Dim antes() As Form = f.MdiChildren
                entrada.PerformClick()
                Dim pantalla As Form = f.MdiChildren.Except(antes).Single()
                Assert.Equal(entrada.Name, pantalla.GetType().Name & "Menu")
                Assert.Same(f, pantalla.MdiParent)
                ' The registration and the sending are reached only through the flow.
                Assert.False(TypeOf pantalla Is efile25 OrElse TypeOf pantalla Is Efile4, entrada.Name)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub FormerrorotcualiListsTheReasonsItIsHanded()
        Using f As New Formerrorotcuali
            f.porqu = New String() {"", "FALTA EL SEGURO SOCIAL", Nothing, "EL ZIP NO ES VALIDO"}
            f.Show()
            Assert.Equal(New Object() {"FALTA EL SEGURO SOCIAL", "EL ZIP NO ES VALIDO"}, f.ListBox1.Items.Cast(Of Object)().ToArray())
        End Using
    End Sub

End Class
