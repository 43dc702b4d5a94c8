// Stand-in for the Visual Basic PowerPacks PrintForm component (PowerPacks can't be had here), with
// only the members that efile25's designer sets: it prints an image of Form through
// System.Drawing.Printing, to the printer, to a preview window or to PrintFileName, as PrintAction
// says.
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.PowerPacks.Printing
{
    public class PrintForm : Component
    {
        public PrintForm(IContainer container)
        {
            container.Add(this);
        }

        public string DocumentName { get; set; }
        public Form Form { get; set; }
        public PrintAction PrintAction { get; set; }
        public PrinterSettings PrinterSettings { get; set; }
        public string PrintFileName { get; set; }

        public void Print()
        {
            using (var image = new Bitmap(Form.Width, Form.Height))
            using (var document = new PrintDocument())
            {
                Form.DrawToBitmap(image, new Rectangle(Point.Empty, image.Size));
                document.DocumentName = DocumentName;
                if (PrinterSettings != null) document.PrinterSettings = PrinterSettings;
                if (PrintAction == PrintAction.PrintToFile)
                {
                    document.PrinterSettings.PrintToFile = true;
                    document.PrinterSettings.PrintFileName = PrintFileName;
                }
                document.PrintPage += (sender, e) => e.Graphics.DrawImage(image, e.MarginBounds.Location);
                if (PrintAction == PrintAction.PrintToPreview)
                    using (var preview = new PrintPreviewDialog { Document = document })
                        preview.ShowDialog();
                else
                    document.Print();
            }
        }
    }
}
