namespace GarveMex
{
    partial class ImpresionSociedades
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ImpresionSociedades));
            this.checkBox113 = new System.Windows.Forms.CheckBox();
            this.checkBox59 = new System.Windows.Forms.CheckBox();
            this.checkBox58 = new System.Windows.Forms.CheckBox();
            this.radioButton2 = new System.Windows.Forms.RadioButton();
            this.radioButton1 = new System.Windows.Forms.RadioButton();
            this.button8 = new System.Windows.Forms.Button();
            this.checkBox24 = new System.Windows.Forms.CheckBox();
            this.checkBox30 = new System.Windows.Forms.CheckBox();
            this.checkBox61 = new System.Windows.Forms.CheckBox();
            this.checkBox62 = new System.Windows.Forms.CheckBox();
            this.checkBox63 = new System.Windows.Forms.CheckBox();
            this.checkBox68 = new System.Windows.Forms.CheckBox();
            this.checkBox60 = new System.Windows.Forms.CheckBox();
            this.checkBox70 = new System.Windows.Forms.CheckBox();
            this.checkBox71 = new System.Windows.Forms.CheckBox();
            this.checkBox72 = new System.Windows.Forms.CheckBox();
            this.checkBox73 = new System.Windows.Forms.CheckBox();
            this.checkBox74 = new System.Windows.Forms.CheckBox();
            this.checkBox82 = new System.Windows.Forms.CheckBox();
            this.checkBox146 = new System.Windows.Forms.CheckBox();
            this.checkBox46 = new System.Windows.Forms.CheckBox();
            this.checkBox76 = new System.Windows.Forms.CheckBox();
            this.checkBox80 = new System.Windows.Forms.CheckBox();
            this.checkBox81 = new System.Windows.Forms.CheckBox();
            this.checkBox83 = new System.Windows.Forms.CheckBox();
            this.checkBox84 = new System.Windows.Forms.CheckBox();
            this.checkBox85 = new System.Windows.Forms.CheckBox();
            this.checkBox69 = new System.Windows.Forms.CheckBox();
            this.folderBrowserDialog1 = new System.Windows.Forms.FolderBrowserDialog();
            this.printDocument1 = new System.Drawing.Printing.PrintDocument();
            this.label1 = new System.Windows.Forms.Label();
            this.checkBox1 = new System.Windows.Forms.CheckBox();
            this.SuspendLayout();
            // 
            // checkBox113
            // 
            this.checkBox113.AutoSize = true;
            this.checkBox113.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox113.Location = new System.Drawing.Point(203, 12);
            this.checkBox113.Name = "checkBox113";
            this.checkBox113.Size = new System.Drawing.Size(156, 19);
            this.checkBox113.TabIndex = 127;
            this.checkBox113.Text = "SAVE / DIRECTORIO";
            // 
            // checkBox59
            // 
            this.checkBox59.AutoSize = true;
            this.checkBox59.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox59.Location = new System.Drawing.Point(203, 34);
            this.checkBox59.Name = "checkBox59";
            this.checkBox59.Size = new System.Drawing.Size(164, 19);
            this.checkBox59.TabIndex = 126;
            this.checkBox59.Text = "FORMAS EN BLANCO";
            // 
            // checkBox58
            // 
            this.checkBox58.AutoSize = true;
            this.checkBox58.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox58.Location = new System.Drawing.Point(22, 34);
            this.checkBox58.Name = "checkBox58";
            this.checkBox58.Size = new System.Drawing.Size(76, 19);
            this.checkBox58.TabIndex = 125;
            this.checkBox58.Text = "INGLES";
            this.checkBox58.Visible = false;
            // 
            // radioButton2
            // 
            this.radioButton2.AutoSize = true;
            this.radioButton2.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButton2.Location = new System.Drawing.Point(110, 34);
            this.radioButton2.Name = "radioButton2";
            this.radioButton2.Size = new System.Drawing.Size(70, 19);
            this.radioButton2.TabIndex = 124;
            this.radioButton2.Text = "PRINT ";
            // 
            // radioButton1
            // 
            this.radioButton1.AutoSize = true;
            this.radioButton1.Checked = true;
            this.radioButton1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButton1.Location = new System.Drawing.Point(110, 12);
            this.radioButton1.Name = "radioButton1";
            this.radioButton1.Size = new System.Drawing.Size(86, 19);
            this.radioButton1.TabIndex = 123;
            this.radioButton1.TabStop = true;
            this.radioButton1.Text = "PREVIEW";
            // 
            // button8
            // 
            this.button8.BackColor = System.Drawing.Color.PeachPuff;
            this.button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.button8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.button8.ForeColor = System.Drawing.SystemColors.ControlText;
            this.button8.Image = ((System.Drawing.Image)(resources.GetObject("button8.Image")));
            this.button8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.button8.Location = new System.Drawing.Point(602, 12);
            this.button8.Name = "button8";
            this.button8.Size = new System.Drawing.Size(101, 43);
            this.button8.TabIndex = 122;
            this.button8.Text = "ALT-&I";
            this.button8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.button8.UseVisualStyleBackColor = false;
            this.button8.Click += new System.EventHandler(this.button8_Click);
            // 
            // checkBox24
            // 
            this.checkBox24.AutoSize = true;
            this.checkBox24.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox24.Location = new System.Drawing.Point(22, 12);
            this.checkBox24.Name = "checkBox24";
            this.checkBox24.Size = new System.Drawing.Size(89, 19);
            this.checkBox24.TabIndex = 121;
            this.checkBox24.Text = "ESPAÑOL";
            this.checkBox24.Visible = false;
            // 
            // checkBox30
            // 
            this.checkBox30.AutoSize = true;
            this.checkBox30.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox30.Location = new System.Drawing.Point(360, 12);
            this.checkBox30.Name = "checkBox30";
            this.checkBox30.Size = new System.Drawing.Size(118, 19);
            this.checkBox30.TabIndex = 120;
            this.checkBox30.Text = "AUTO SELECT";
            this.checkBox30.CheckedChanged += new System.EventHandler(this.checkBox30_CheckedChanged);
            // 
            // checkBox61
            // 
            this.checkBox61.AutoSize = true;
            this.checkBox61.BackColor = System.Drawing.Color.Black;
            this.checkBox61.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox61.ForeColor = System.Drawing.Color.Fuchsia;
            this.checkBox61.Location = new System.Drawing.Point(22, 94);
            this.checkBox61.Name = "checkBox61";
            this.checkBox61.Size = new System.Drawing.Size(285, 19);
            this.checkBox61.TabIndex = 129;
            this.checkBox61.Text = "480.1 PLANILLA SOCIEDADES PAGINA 2";
            this.checkBox61.UseVisualStyleBackColor = false;
            // 
            // checkBox62
            // 
            this.checkBox62.AutoSize = true;
            this.checkBox62.BackColor = System.Drawing.Color.Black;
            this.checkBox62.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox62.ForeColor = System.Drawing.Color.Fuchsia;
            this.checkBox62.Location = new System.Drawing.Point(22, 118);
            this.checkBox62.Name = "checkBox62";
            this.checkBox62.Size = new System.Drawing.Size(285, 19);
            this.checkBox62.TabIndex = 130;
            this.checkBox62.Text = "480.1 PLANILLA SOCIEDADES PAGINA 3";
            this.checkBox62.UseVisualStyleBackColor = false;
            // 
            // checkBox63
            // 
            this.checkBox63.AutoSize = true;
            this.checkBox63.BackColor = System.Drawing.Color.Black;
            this.checkBox63.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox63.ForeColor = System.Drawing.Color.Fuchsia;
            this.checkBox63.Location = new System.Drawing.Point(22, 142);
            this.checkBox63.Name = "checkBox63";
            this.checkBox63.Size = new System.Drawing.Size(285, 19);
            this.checkBox63.TabIndex = 131;
            this.checkBox63.Text = "480.1 PLANILLA SOCIEDADES PAGINA 4";
            this.checkBox63.UseVisualStyleBackColor = false;
            // 
            // checkBox68
            // 
            this.checkBox68.AutoSize = true;
            this.checkBox68.BackColor = System.Drawing.Color.Black;
            this.checkBox68.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox68.ForeColor = System.Drawing.Color.Fuchsia;
            this.checkBox68.Location = new System.Drawing.Point(22, 70);
            this.checkBox68.Name = "checkBox68";
            this.checkBox68.Size = new System.Drawing.Size(285, 19);
            this.checkBox68.TabIndex = 128;
            this.checkBox68.Text = "480.1 PLANILLA SOCIEDADES PAGINA 1";
            this.checkBox68.UseVisualStyleBackColor = false;
            // 
            // checkBox60
            // 
            this.checkBox60.AutoSize = true;
            this.checkBox60.BackColor = System.Drawing.Color.Black;
            this.checkBox60.Enabled = false;
            this.checkBox60.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox60.ForeColor = System.Drawing.Color.Pink;
            this.checkBox60.Location = new System.Drawing.Point(22, 248);
            this.checkBox60.Name = "checkBox60";
            this.checkBox60.Size = new System.Drawing.Size(86, 19);
            this.checkBox60.TabIndex = 142;
            this.checkBox60.Text = "ANEJO B3 ";
            this.checkBox60.UseVisualStyleBackColor = false;
            // 
            // checkBox70
            // 
            this.checkBox70.AutoSize = true;
            this.checkBox70.BackColor = System.Drawing.Color.Black;
            this.checkBox70.Enabled = false;
            this.checkBox70.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox70.ForeColor = System.Drawing.Color.Pink;
            this.checkBox70.Location = new System.Drawing.Point(22, 269);
            this.checkBox70.Name = "checkBox70";
            this.checkBox70.Size = new System.Drawing.Size(349, 19);
            this.checkBox70.TabIndex = 141;
            this.checkBox70.Text = "ANEJO C CREDITO POR CONT PAGADAS A OTROS PAISES";
            this.checkBox70.UseVisualStyleBackColor = false;
            // 
            // checkBox71
            // 
            this.checkBox71.AutoSize = true;
            this.checkBox71.BackColor = System.Drawing.Color.Black;
            this.checkBox71.Enabled = false;
            this.checkBox71.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox71.ForeColor = System.Drawing.Color.Pink;
            this.checkBox71.Location = new System.Drawing.Point(22, 227);
            this.checkBox71.Name = "checkBox71";
            this.checkBox71.Size = new System.Drawing.Size(370, 19);
            this.checkBox71.TabIndex = 140;
            this.checkBox71.Text = "ANEJO B1 CRED POR COMPRA PROD MANUF EN PR PAGINA 1";
            this.checkBox71.UseVisualStyleBackColor = false;
            // 
            // checkBox72
            // 
            this.checkBox72.AutoSize = true;
            this.checkBox72.BackColor = System.Drawing.Color.Black;
            this.checkBox72.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox72.ForeColor = System.Drawing.Color.Pink;
            this.checkBox72.Location = new System.Drawing.Point(22, 206);
            this.checkBox72.Name = "checkBox72";
            this.checkBox72.Size = new System.Drawing.Size(367, 19);
            this.checkBox72.TabIndex = 139;
            this.checkBox72.Text = "ANEJO B CRED CONTRIB, OTROS PAGOS Y RETENC PAGINA 2";
            this.checkBox72.UseVisualStyleBackColor = false;
            // 
            // checkBox73
            // 
            this.checkBox73.AutoSize = true;
            this.checkBox73.BackColor = System.Drawing.Color.Black;
            this.checkBox73.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox73.ForeColor = System.Drawing.Color.Pink;
            this.checkBox73.Location = new System.Drawing.Point(22, 163);
            this.checkBox73.Name = "checkBox73";
            this.checkBox73.Size = new System.Drawing.Size(290, 19);
            this.checkBox73.TabIndex = 137;
            this.checkBox73.Text = "ANEJO A CONTRIBUCION ALTERNATIVA MINIMA";
            this.checkBox73.UseVisualStyleBackColor = false;
            // 
            // checkBox74
            // 
            this.checkBox74.AutoSize = true;
            this.checkBox74.BackColor = System.Drawing.Color.Black;
            this.checkBox74.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox74.ForeColor = System.Drawing.Color.Pink;
            this.checkBox74.Location = new System.Drawing.Point(22, 185);
            this.checkBox74.Name = "checkBox74";
            this.checkBox74.Size = new System.Drawing.Size(367, 19);
            this.checkBox74.TabIndex = 138;
            this.checkBox74.Text = "ANEJO B CRED CONTRIB, OTROS PAGOS Y RETENC PAGINA 1";
            this.checkBox74.UseVisualStyleBackColor = false;
            // 
            // checkBox82
            // 
            this.checkBox82.AutoSize = true;
            this.checkBox82.BackColor = System.Drawing.Color.Black;
            this.checkBox82.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox82.ForeColor = System.Drawing.Color.Pink;
            this.checkBox82.Location = new System.Drawing.Point(446, 181);
            this.checkBox82.Name = "checkBox82";
            this.checkBox82.Size = new System.Drawing.Size(197, 19);
            this.checkBox82.TabIndex = 178;
            this.checkBox82.Text = "ANEJO R SOCIEDAD ESPECIAL";
            this.checkBox82.UseVisualStyleBackColor = false;
            // 
            // checkBox146
            // 
            this.checkBox146.AutoSize = true;
            this.checkBox146.BackColor = System.Drawing.Color.Black;
            this.checkBox146.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox146.ForeColor = System.Drawing.Color.Pink;
            this.checkBox146.Location = new System.Drawing.Point(446, 161);
            this.checkBox146.Name = "checkBox146";
            this.checkBox146.Size = new System.Drawing.Size(78, 19);
            this.checkBox146.TabIndex = 177;
            this.checkBox146.Text = "ANEJO IE";
            this.checkBox146.UseVisualStyleBackColor = false;
            // 
            // checkBox46
            // 
            this.checkBox46.AutoSize = true;
            this.checkBox46.BackColor = System.Drawing.Color.Black;
            this.checkBox46.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox46.ForeColor = System.Drawing.Color.Pink;
            this.checkBox46.Location = new System.Drawing.Point(446, 141);
            this.checkBox46.Name = "checkBox46";
            this.checkBox46.Size = new System.Drawing.Size(332, 19);
            this.checkBox46.TabIndex = 176;
            this.checkBox46.Text = "ANEJO F DEDUC APORT PLANES PENSIONES PAGINA 2";
            this.checkBox46.UseVisualStyleBackColor = false;
            // 
            // checkBox76
            // 
            this.checkBox76.AutoSize = true;
            this.checkBox76.BackColor = System.Drawing.Color.Black;
            this.checkBox76.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox76.ForeColor = System.Drawing.Color.LavenderBlush;
            this.checkBox76.Location = new System.Drawing.Point(446, 241);
            this.checkBox76.Name = "checkBox76";
            this.checkBox76.Size = new System.Drawing.Size(152, 19);
            this.checkBox76.TabIndex = 175;
            this.checkBox76.Text = "ANEJOS DE DETALLES";
            this.checkBox76.UseVisualStyleBackColor = false;
            // 
            // checkBox80
            // 
            this.checkBox80.AutoSize = true;
            this.checkBox80.BackColor = System.Drawing.Color.Black;
            this.checkBox80.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox80.ForeColor = System.Drawing.Color.Pink;
            this.checkBox80.Location = new System.Drawing.Point(446, 61);
            this.checkBox80.Name = "checkBox80";
            this.checkBox80.Size = new System.Drawing.Size(320, 19);
            this.checkBox80.TabIndex = 169;
            this.checkBox80.Text = "ANEJO D GAN Y PERD VENTAS PROPIEDAD PAGINA 1";
            this.checkBox80.UseVisualStyleBackColor = false;
            // 
            // checkBox81
            // 
            this.checkBox81.AutoSize = true;
            this.checkBox81.BackColor = System.Drawing.Color.Black;
            this.checkBox81.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox81.ForeColor = System.Drawing.Color.Pink;
            this.checkBox81.Location = new System.Drawing.Point(446, 81);
            this.checkBox81.Name = "checkBox81";
            this.checkBox81.Size = new System.Drawing.Size(320, 19);
            this.checkBox81.TabIndex = 170;
            this.checkBox81.Text = "ANEJO D GAN Y PERD VENTAS PROPIEDAD PAGINA 2";
            this.checkBox81.UseVisualStyleBackColor = false;
            // 
            // checkBox83
            // 
            this.checkBox83.AutoSize = true;
            this.checkBox83.BackColor = System.Drawing.Color.Black;
            this.checkBox83.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox83.ForeColor = System.Drawing.Color.Pink;
            this.checkBox83.Location = new System.Drawing.Point(446, 201);
            this.checkBox83.Name = "checkBox83";
            this.checkBox83.Size = new System.Drawing.Size(312, 19);
            this.checkBox83.TabIndex = 173;
            this.checkBox83.Text = "ANEJO S BENEFICIO TRIBUTABLE DE AGRICULTURA";
            this.checkBox83.UseVisualStyleBackColor = false;
            // 
            // checkBox84
            // 
            this.checkBox84.AutoSize = true;
            this.checkBox84.BackColor = System.Drawing.Color.Black;
            this.checkBox84.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox84.ForeColor = System.Drawing.Color.Pink;
            this.checkBox84.Location = new System.Drawing.Point(446, 221);
            this.checkBox84.Name = "checkBox84";
            this.checkBox84.Size = new System.Drawing.Size(317, 19);
            this.checkBox84.TabIndex = 171;
            this.checkBox84.Text = "ANEJO T ADICION A CONT. POR FALTA PAGO PAGINA";
            this.checkBox84.UseVisualStyleBackColor = false;
            // 
            // checkBox85
            // 
            this.checkBox85.AutoSize = true;
            this.checkBox85.BackColor = System.Drawing.Color.Black;
            this.checkBox85.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox85.ForeColor = System.Drawing.Color.Pink;
            this.checkBox85.Location = new System.Drawing.Point(446, 121);
            this.checkBox85.Name = "checkBox85";
            this.checkBox85.Size = new System.Drawing.Size(332, 19);
            this.checkBox85.TabIndex = 172;
            this.checkBox85.Text = "ANEJO F DEDUC APORT PLANES PENSIONES PAGINA 1";
            this.checkBox85.UseVisualStyleBackColor = false;
            // 
            // checkBox69
            // 
            this.checkBox69.AutoSize = true;
            this.checkBox69.BackColor = System.Drawing.Color.Black;
            this.checkBox69.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox69.ForeColor = System.Drawing.Color.Pink;
            this.checkBox69.Location = new System.Drawing.Point(446, 101);
            this.checkBox69.Name = "checkBox69";
            this.checkBox69.Size = new System.Drawing.Size(163, 19);
            this.checkBox69.TabIndex = 174;
            this.checkBox69.Text = "ANEJO E DEPRECIACION";
            this.checkBox69.UseVisualStyleBackColor = false;
            // 
            // label1
            // 
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.DarkRed;
            this.label1.Location = new System.Drawing.Point(54, 313);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(711, 59);
            this.label1.TabIndex = 181;
            this.label1.Text = resources.GetString("label1.Text");
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // checkBox1
            // 
            this.checkBox1.AutoSize = true;
            this.checkBox1.BackColor = System.Drawing.Color.Black;
            this.checkBox1.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox1.ForeColor = System.Drawing.Color.DeepPink;
            this.checkBox1.Location = new System.Drawing.Point(446, 269);
            this.checkBox1.Name = "checkBox1";
            this.checkBox1.Size = new System.Drawing.Size(308, 19);
            this.checkBox1.TabIndex = 182;
            this.checkBox1.Text = "480.6 SE DECLARACION INFORMATIVA SOC ESPEC";
            this.checkBox1.UseVisualStyleBackColor = false;
            // 
            // ImpresionSociedades
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(803, 400);
            this.Controls.Add(this.checkBox1);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.checkBox82);
            this.Controls.Add(this.checkBox146);
            this.Controls.Add(this.checkBox46);
            this.Controls.Add(this.checkBox76);
            this.Controls.Add(this.checkBox80);
            this.Controls.Add(this.checkBox81);
            this.Controls.Add(this.checkBox83);
            this.Controls.Add(this.checkBox84);
            this.Controls.Add(this.checkBox85);
            this.Controls.Add(this.checkBox69);
            this.Controls.Add(this.checkBox60);
            this.Controls.Add(this.checkBox70);
            this.Controls.Add(this.checkBox71);
            this.Controls.Add(this.checkBox72);
            this.Controls.Add(this.checkBox73);
            this.Controls.Add(this.checkBox74);
            this.Controls.Add(this.checkBox61);
            this.Controls.Add(this.checkBox62);
            this.Controls.Add(this.checkBox63);
            this.Controls.Add(this.checkBox68);
            this.Controls.Add(this.checkBox113);
            this.Controls.Add(this.checkBox59);
            this.Controls.Add(this.checkBox58);
            this.Controls.Add(this.radioButton2);
            this.Controls.Add(this.radioButton1);
            this.Controls.Add(this.button8);
            this.Controls.Add(this.checkBox24);
            this.Controls.Add(this.checkBox30);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "ImpresionSociedades";
            this.Load += new System.EventHandler(this.ImpresionSociedades_Load);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        private System.Windows.Forms.CheckBox checkBox113;
        private System.Windows.Forms.CheckBox checkBox59;
        private System.Windows.Forms.CheckBox checkBox58;
        private System.Windows.Forms.RadioButton radioButton2;
        private System.Windows.Forms.RadioButton radioButton1;
        private System.Windows.Forms.Button button8;
        private System.Windows.Forms.CheckBox checkBox24;
        private System.Windows.Forms.CheckBox checkBox30;
        private System.Windows.Forms.CheckBox checkBox61;
        private System.Windows.Forms.CheckBox checkBox62;
        private System.Windows.Forms.CheckBox checkBox63;
        private System.Windows.Forms.CheckBox checkBox68;
        private System.Windows.Forms.CheckBox checkBox60;
        private System.Windows.Forms.CheckBox checkBox70;
        private System.Windows.Forms.CheckBox checkBox71;
        private System.Windows.Forms.CheckBox checkBox72;
        private System.Windows.Forms.CheckBox checkBox73;
        private System.Windows.Forms.CheckBox checkBox74;
        private System.Windows.Forms.CheckBox checkBox82;
        private System.Windows.Forms.CheckBox checkBox146;
        private System.Windows.Forms.CheckBox checkBox46;
        private System.Windows.Forms.CheckBox checkBox76;
        private System.Windows.Forms.CheckBox checkBox80;
        private System.Windows.Forms.CheckBox checkBox81;
        private System.Windows.Forms.CheckBox checkBox83;
        private System.Windows.Forms.CheckBox checkBox84;
        private System.Windows.Forms.CheckBox checkBox85;
        private System.Windows.Forms.CheckBox checkBox69;
        private System.Windows.Forms.FolderBrowserDialog folderBrowserDialog1;
        private System.Drawing.Printing.PrintDocument printDocument1;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.CheckBox checkBox1;
    }
}
