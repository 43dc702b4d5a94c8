using System.Windows.Forms;

namespace automlib
{
    /// <summary>
    /// The preparer ("contador") data, read by the e-file checkers when a specialist prepares the
    /// return. carga reads the program's settings record, key dt.SetupyConfig with an empty server,
    /// through BinRecordLectorI, as the GarveMex printers do (Cl1040PDF.cs:527,
    /// ClassFormalargNew.Credito65YEstimada.cs:709); textBoxN shows slot N: 1 first name, 4 address line 1,
    /// 6 surname, 11 city, 12 preparer registration number, 14 zip code.
    /// </summary>
    public class FormContador : Form
    {
        public bool datasalidasyactivado;
        public TextBox textBox1, textBox4, textBox6, textBox11, textBox12, textBox14;

        public FormContador()
        {
            Formacarga.Crea(this);
        }

        public void carga()
        {
            Formacarga.Llena(this, new Cautom().BinRecordLectorI(new Clasedata().SetupyConfig, ""), 0);
        }
    }
}
