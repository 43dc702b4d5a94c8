Namespace fenroria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Efile4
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Efile4))
        Me.textBox6 = New System.Windows.Forms.TextBox()
        Me.button3 = New System.Windows.Forms.Button()
        Me.textBox3 = New System.Windows.Forms.TextBox()
        Me.textBox2 = New System.Windows.Forms.TextBox()
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.splitter1 = New System.Windows.Forms.Splitter()
        Me.button2 = New System.Windows.Forms.Button()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Backgcreditopendejo = New System.ComponentModel.BackgroundWorker()
        Me.progress = New System.Windows.Forms.ProgressBar()
        Me.Backgenviacorta = New System.ComponentModel.BackgroundWorker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Backgloginn = New System.ComponentModel.BackgroundWorker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BackgroundLarga = New System.ComponentModel.BackgroundWorker()
        Me.SuspendLayout()
        '
        'textBox6
        '
        Me.textBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textBox6.Location = New System.Drawing.Point(318, 74)
        Me.textBox6.Name = "textBox6"
        Me.textBox6.Size = New System.Drawing.Size(116, 20)
        Me.textBox6.TabIndex = 37
        Me.textBox6.Visible = False
        '
        'button3
        '
        Me.button3.BackColor = System.Drawing.Color.LimeGreen
        Me.button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button3.Location = New System.Drawing.Point(12, 140)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(160, 24)
        Me.button3.TabIndex = 2
        Me.button3.Text = "LOGIN CONTRIBUYENTE"
        Me.button3.UseVisualStyleBackColor = False
        '
        'textBox3
        '
        Me.textBox3.BackColor = System.Drawing.Color.White
        Me.textBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.textBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textBox3.ForeColor = System.Drawing.Color.Black
        Me.textBox3.Location = New System.Drawing.Point(15, 194)
        Me.textBox3.Name = "textBox3"
        Me.textBox3.Size = New System.Drawing.Size(265, 13)
        Me.textBox3.TabIndex = 3
        Me.textBox3.TabStop = False
        '
        'textBox2
        '
        Me.textBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textBox2.Location = New System.Drawing.Point(12, 114)
        Me.textBox2.Name = "textBox2"
        Me.textBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(43)
        Me.textBox2.Size = New System.Drawing.Size(160, 20)
        Me.textBox2.TabIndex = 1
        Me.textBox2.UseSystemPasswordChar = True
        '
        'textBox1
        '
        Me.textBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textBox1.Location = New System.Drawing.Point(12, 74)
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(160, 20)
        Me.textBox1.TabIndex = 0
        '
        'splitter1
        '
        Me.splitter1.Location = New System.Drawing.Point(0, 0)
        Me.splitter1.Name = "splitter1"
        Me.splitter1.Size = New System.Drawing.Size(3, 376)
        Me.splitter1.TabIndex = 29
        Me.splitter1.TabStop = False
        '
        'button2
        '
        Me.button2.BackColor = System.Drawing.Color.LightSeaGreen
        Me.button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button2.Location = New System.Drawing.Point(318, 58)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(116, 81)
        Me.button2.TabIndex = 7
        Me.button2.TabStop = False
        Me.button2.Text = "GENERAR XML VERSION PRUEBAS"
        Me.button2.UseVisualStyleBackColor = False
        Me.button2.Visible = False
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(212, 77)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(102, 13)
        Me.label5.TabIndex = 26
        Me.label5.Text = "# CONFIRMACION:"
        Me.label5.Visible = False
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label6.Location = New System.Drawing.Point(12, 176)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(76, 13)
        Me.label6.TabIndex = 24
        Me.label6.Text = "MENSAJES:"
        '
        'label4
        '
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.Location = New System.Drawing.Point(12, 98)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(105, 16)
        Me.label4.TabIndex = 23
        Me.label4.Text = "CONTRASEÑA:"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.Location = New System.Drawing.Point(12, 58)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(64, 13)
        Me.label3.TabIndex = 22
        Me.label3.Text = "NOMBRE:"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.MediumTurquoise
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.Location = New System.Drawing.Point(263, 315)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(172, 53)
        Me.Button5.TabIndex = 40
        Me.Button5.Text = "CREDITO 65"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.UseVisualStyleBackColor = False
        Me.Button5.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Gold
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button7.Location = New System.Drawing.Point(15, 315)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(217, 53)
        Me.Button7.TabIndex = 4
        Me.Button7.Text = "ENVIAR EFILE CORTA"
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button7.Visible = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.IndianRed
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(318, 140)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(112, 38)
        Me.Button8.TabIndex = 4
        Me.Button8.Text = "CANCELAR"
        Me.Button8.UseVisualStyleBackColor = False
        Me.Button8.Visible = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Chocolate
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.Button9.Location = New System.Drawing.Point(322, 201)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(112, 49)
        Me.Button9.TabIndex = 3
        Me.Button9.Text = "IMPRIMIR"
        Me.Button9.UseVisualStyleBackColor = False
        Me.Button9.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 36)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Entre el nombre de usuario y contraseña. "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 217)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "DESCRIPCION:"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.Black
        Me.TextBox4.Location = New System.Drawing.Point(15, 236)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox4.Size = New System.Drawing.Size(265, 63)
        Me.TextBox4.TabIndex = 51
        '
        'Backgcreditopendejo
        '
        Me.Backgcreditopendejo.WorkerReportsProgress = True
        '
        'progress
        '
        Me.progress.ForeColor = System.Drawing.Color.Gold
        Me.progress.Location = New System.Drawing.Point(201, 150)
        Me.progress.MarqueeAnimationSpeed = 80
        Me.progress.Name = "progress"
        Me.progress.Size = New System.Drawing.Size(100, 23)
        Me.progress.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.progress.TabIndex = 70
        Me.progress.Visible = False
        '
        'Backgenviacorta
        '
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(213, 131)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 13)
        Me.Label12.TabIndex = 71
        Me.Label12.Text = "MENSAJES:"
        '
        'Backgloginn
        '
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(188, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 81)
        Me.Label7.TabIndex = 72
        '
        'BackgroundLarga
        '
        '
        'Efile4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(442, 376)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.progress)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.textBox6)
        Me.Controls.Add(Me.button3)
        Me.Controls.Add(Me.textBox3)
        Me.Controls.Add(Me.textBox2)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.splitter1)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.label5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Efile4"
        Me.Text = "ENVIAR EFILE"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents textBox6 As System.Windows.Forms.TextBox
    Private WithEvents button3 As System.Windows.Forms.Button
    Private WithEvents textBox2 As System.Windows.Forms.TextBox
    Private WithEvents textBox1 As System.Windows.Forms.TextBox
    Private WithEvents splitter1 As System.Windows.Forms.Splitter
    Private WithEvents button2 As System.Windows.Forms.Button
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents Button5 As System.Windows.Forms.Button
    Private WithEvents Button7 As System.Windows.Forms.Button
    Private WithEvents Button8 As System.Windows.Forms.Button
    Private WithEvents Button9 As System.Windows.Forms.Button
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Backgcreditopendejo As System.ComponentModel.BackgroundWorker
    Friend WithEvents progress As System.Windows.Forms.ProgressBar
    Friend WithEvents textBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Backgenviacorta As System.ComponentModel.BackgroundWorker
    Private WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BackgroundLarga As System.ComponentModel.BackgroundWorker

    Public WithEvents Backgloginn As System.ComponentModel.BackgroundWorker
End Class
End Namespace
