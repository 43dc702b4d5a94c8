Namespace fenroria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Formprincipal
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.MenuEfile = New System.Windows.Forms.ToolStripMenuItem
        Me.FormadreesstandarMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuImpresion = New System.Windows.Forms.ToolStripMenuItem
        Me.ImpresionMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ImpresionConductoMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ImpresionSociedadesMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintCortaEFMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintLarga94Menu = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintfidecomisosMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.FormhaciendaMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEfile, Me.MenuImpresion})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1024, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'MenuEfile
        '
        Me.MenuEfile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FormadreesstandarMenu})
        Me.MenuEfile.Name = "MenuEfile"
        Me.MenuEfile.Text = "RADICACION ELECTRONICA"
        '
        'FormadreesstandarMenu
        '
        Me.FormadreesstandarMenu.Name = "FormadreesstandarMenu"
        Me.FormadreesstandarMenu.Text = "DIRECCION Y RADICACION"
        '
        'MenuImpresion
        '
        Me.MenuImpresion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImpresionMenu, Me.ImpresionConductoMenu, Me.ImpresionSociedadesMenu, Me.PrintCortaEFMenu, Me.PrintLarga94Menu, Me.PrintfidecomisosMenu, Me.FormhaciendaMenu})
        Me.MenuImpresion.Name = "MenuImpresion"
        Me.MenuImpresion.Text = "IMPRESION"
        '
        'ImpresionMenu
        '
        Me.ImpresionMenu.Name = "ImpresionMenu"
        Me.ImpresionMenu.Text = "REPRODUCCION"
        '
        'ImpresionConductoMenu
        '
        Me.ImpresionConductoMenu.Name = "ImpresionConductoMenu"
        Me.ImpresionConductoMenu.Text = "ENTIDAD CONDUCTO (480.2 EC)"
        '
        'ImpresionSociedadesMenu
        '
        Me.ImpresionSociedadesMenu.Name = "ImpresionSociedadesMenu"
        Me.ImpresionSociedadesMenu.Text = "SOCIEDADES"
        '
        'PrintCortaEFMenu
        '
        Me.PrintCortaEFMenu.Name = "PrintCortaEFMenu"
        Me.PrintCortaEFMenu.Text = "FORMA CORTA"
        '
        'PrintLarga94Menu
        '
        Me.PrintLarga94Menu.Name = "PrintLarga94Menu"
        Me.PrintLarga94Menu.Text = "FORMA LARGA"
        '
        'PrintfidecomisosMenu
        '
        Me.PrintfidecomisosMenu.Name = "PrintfidecomisosMenu"
        Me.PrintfidecomisosMenu.Text = "FIDEICOMISOS"
        '
        'FormhaciendaMenu
        '
        Me.FormhaciendaMenu.Name = "FormhaciendaMenu"
        Me.FormhaciendaMenu.Text = "HACIENDA"
        '
        'Formprincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 740)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Formprincipal"
        Me.Text = "RADICACION ELECTRONICA"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuEfile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormadreesstandarMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuImpresion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpresionMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpresionConductoMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpresionSociedadesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintCortaEFMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintLarga94Menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintfidecomisosMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormhaciendaMenu As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
