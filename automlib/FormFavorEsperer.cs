using System.Drawing;
using System.Windows.Forms;

namespace automlib
{
    /// <summary>The "please wait" window the print screens show while they build the forms.</summary>
    public class FormFavorEsperer : Form
    {
        public FormFavorEsperer()
        {
            Text = "Favor esperar";
            ClientSize = new Size(300, 80);
            StartPosition = FormStartPosition.CenterScreen;
            ControlBox = false;
            Controls.Add(new Label { Text = "Favor esperar...", Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter });
        }

        /// <summary>Closes the window.</summary>
        public void parar() { Close(); }
    }
}
