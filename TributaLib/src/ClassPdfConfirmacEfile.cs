/*
 * Builds a one-page PDF confirmation from a caller-supplied string array of return data, in one of
 * three layouts chosen by an integer. The output path is built from Direcion_Generar_pdf, and
 * three message properties are printed by the layouts. Layout 1 writes values over page 1 of a PDF
 * template embedded in the assembly. Layouts 2 and 3 draw their own labels, underlines and values
 * on a blank page of the same size. Callers set the folder and messages before calling
 * Eflieconfirmado, then read pdf_generado for the written file's path.
 */
using System;
using System.Drawing;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using iTextSharp.text;
using iTextSharp.text.pdf;


namespace TributaLib{
public class ClassPdfConfirmacEfile
    {
    private bool valbool;
public bool datasalidasyactivado
{
    get { return this.valbool; }
    set { this.valbool = value; }
}
private bool valff;
public bool Vercionestudiantyl
{
    get { return this.valff; }
    set { this.valff = value; }
}
private string servr = "";
public string Servidor
{
    get { return this.servr; }
    set { this.servr = value; }
}
private string valbool89;
public string EileHora
{
    get { return this.valbool89; }
    set { this.valbool89 = value; }
}

private string clien = "";
public string Clientid
{
    get { return this.clien; }
    set { this.clien = value; }
}
/// <summary>
/// Null until Eflieconfirmado stores the full path of the file it writes, so callers read it only
/// after a call.
/// </summary>
private string pdfgenerado;
public string pdf_generado
{
    get { return this.pdfgenerado; }
    set { this.pdfgenerado = value; }
}
/// <summary>
/// Joined straight onto the file name with no separator added, so it must end in a directory
/// separator; left empty, ConfirmEfile.pdf lands in the current directory.
/// </summary>
private string direciongenerarpdf = "";
public string Direcion_Generar_pdf
{
    get { return this.direciongenerarpdf; }
    set { this.direciongenerarpdf = value; }
}
/// <summary>
/// Printed by layouts 2 and 3 on the first message row; Mensage2 and Mensage3 fill the next two
/// rows.
/// </summary>
private string mensag = "";
public string Mensage
{
    get { return this.mensag; }
    set { this.mensag = value; }
}
private string mensag2 = "";
public string Mensage2
{
    get { return this.mensag2; }
    set { this.mensag2 = value; }
}
private string mensag3 = "";
public string Mensage3
{
    get { return this.mensag3; }
    set { this.mensag3 = value; }
}

/// <summary>
/// heding must hold at least 60 entries because index 59 is read, and tIp selects layout 1, 2 or 3.
/// Any other tIp still writes a blank page and returns true. Any exception is shown in a message
/// box and gives false.
/// </summary>
public bool Eflieconfirmado(string[] heding, int tIp)
{
    try
    {
        Assembly thisExe = System.Reflection.Assembly.GetExecutingAssembly();
        // Manifest resource names include the default namespace and folder path, so this string
        // must match the embedded template exactly.
        String file = "GarveMex.planillreg.confirm_2011.pdf";
        System.IO.Stream stream = thisExe.GetManifestResourceStream(file);
        PdfReader reader1 = new PdfReader(stream);
        // The template's first page size becomes the new document's size, so every layout uses the
        // template's dimensions even when the template itself is not drawn.
        iTextSharp.text.Rectangle psize = reader1.GetPageSize(1);

        float width = psize.Width;
        float height = psize.Height;
        float width2 = width;
        float height2 = height;
        float dboloshigo = 20.0F;
        float ubicay = height2;
        float ubi = width2;
        long varlong = 0;
        pdf_generado = Direcion_Generar_pdf + @"ConfirmEfile.pdf";
        Document doc = new GarveMex.Document(psize, 50, 50, 50, 50);
        // FileMode.Create replaces any existing ConfirmEfile.pdf, so each call overwrites the
        // previous output.
        PdfWriter writer = PdfWriter.GetInstance(doc, new FileStream(pdf_generado, FileMode.Create));
        doc.Open();
        PdfContentByte cb = writer.DirectContent;
        // Helvetica-Bold with the Cp1252 encoding and no embedding; Cp1252 covers the accented
        // Spanish letters (ñ, ó) used in the labels.
        BaseFont bf = BaseFont.CreateFont("Helvetica-Bold", "Cp1252", false);
        doc.NewPage();
        if (tIp == 1)
        {
            // Only layout 1 imports the template, placing it at the origin as the page background.
            // Text is added after it, so the text draws on top.
            PdfImportedPage page1 = writer.GetImportedPage(reader1, 1);
            cb.AddTemplate(page1, 0, 0);
        }
        
        // Starting baseline for layouts 2 and 3 is height minus 70; on a 792-point page that is
        // 722. Layout 1 replaces these values with absolute coordinates.
        ubicay -= 50;
        ubi = 35;
        cb.BeginText();
        cb.SetFontAndSize(bf, 9);
        ubicay-=dboloshigo;
        
        if (tIp == 1)
        {
             // Layout 1 uses fixed baselines: 665 − 44 = 621 for the name, then 591, 557 and 523
             // for the following rows, all at x = 343. These must line up with the template's
             // boxes.
             ubicay = 741;
             ubi = 306;
             cb.SetFontAndSize(bf, 8);
                cb.SetFontAndSize(bf, 9);
                ubicay = 665;
                ubi = 35;
                ubicay -= dboloshigo * 2.2F;
                // Name parts come from heding[24], [23], [22] and [29], separated by two spaces.
                cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], ubi + 308, ubicay, 0);
                ubicay -= dboloshigo * (1.5F);
                cb.ShowTextAligned(0, heding[28], ubi + 308, ubicay, 0);
                ubicay -= dboloshigo * 1.7F;

                cb.ShowTextAligned(0, heding[43] + " " + heding[59] + " " + heding[44] + " " + heding[45], ubi + 308, ubicay, 0);
                ubicay -= dboloshigo * 1.7F;
                cb.ShowTextAligned(0, heding[46], ubi + 308, ubicay, 0);
                
                // Three skipped rows: 523 − 3 × 34 = 421.
                ubicay -= dboloshigo * 1.7F;
                ubicay -= dboloshigo * 1.7F;
                ubicay -= dboloshigo * 1.7F;
                string vla;
                vla = "";
                cb.ShowTextAligned(0, vla, ubi + 308, ubicay, 0);
                ubicay -= dboloshigo * 1.6F;
                // A zero is printed as an empty string so the template box stays blank instead of
                // showing 0.
                vla = varlong.ToString();
                if (vla == "0")
                    vla = "";
                cb.ShowTextAligned(0, vla, ubi + 308, ubicay, 0);
                vla = "";
                ubicay -= dboloshigo * 1.6F;
                ubicay -= dboloshigo * 1.6F;
                ubicay -= dboloshigo * 1.6F;
                vla = varlong.ToString();
                if (vla == "0")
                    vla = "";
                cb.ShowTextAligned(0, vla, ubi + 308, ubicay, 0);
                ubicay -= dboloshigo * 1.6F;
                vla = varlong.ToString();
                if (vla == "0")
                    vla = "";
                cb.ShowTextAligned(0, vla, ubi + 308, ubicay, 0);
                ubicay -= dboloshigo * 1.7F;
                vla = "";
                // Alignment 2 is right-aligned, so the right edge of these figures sits at x = 535
                // and digits line up whatever their length.
                cb.ShowTextAligned(2, vla, ubi + 500, ubicay, 0);
                ubicay -= dboloshigo * 1.5F;
                vla = varlong.ToString();
                if (vla == "0")
                    vla = "";
                cb.ShowTextAligned(2, vla, ubi + 500, ubicay, 0);
                ubicay -= dboloshigo * 1.6F;
                vla = varlong.ToString();
                if (vla == "0")
                    vla = "";
                cb.ShowTextAligned(2, vla, ubi + 500, ubicay, 0);
                ubicay -= dboloshigo * 1.7F;
                vla = varlong.ToString();
                if (vla == "0")
                    vla = "";
                cb.ShowTextAligned(2, vla, ubi + 500, ubicay, 0);
                ubicay -= dboloshigo * 1.7F;
                ubicay -= dboloshigo * 1.0F;
        }
        // In layout 2, ubi is still 35 from above, so centered titles sit at x = 306, the middle
        // of a 612-point-wide page.
        if (tIp == 2)
        {
            ubicay -= dboloshigo;
            cb.ShowTextAligned(1, "Confirmación Registro", ubi + 271, ubicay, 0);
            ubicay -= dboloshigo * 2;
            cb.ShowTextAligned(0, "1. Año Contributivo:  ", ubi, ubicay, 0);
            cb.ShowTextAligned(0, heding[15], ubi + 308, ubicay, 0);
            // The underline string starts at x = 335, 8 points left of the value at 343, on the
            // same baseline, so the value appears written on the rule.
            cb.ShowTextAligned(0, "1________________________________________", ubi + 300, ubicay, 0);
            ubicay -= dboloshigo;
            // Start date is heding[12]/[13]/[14] and end date is heding[21]/[16]/[15]; heding[15]
            // is also printed as the tax year.
            cb.ShowTextAligned(1, "AÑO COMENZADO: " + heding[12] + "/" + heding[13] + "/" + heding[14] + "           AÑO TERMINADO: " + heding[21] + "/" + heding[16] + "/" + heding[15], ubi + 271, ubicay, 0);
            ubicay -= dboloshigo;
            ubi = 35;
            cb.ShowTextAligned(0, "2. Nombre del Contribuyente: ", ubi, ubicay, 0);
            cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], ubi + 308, ubicay, 0);
            cb.ShowTextAligned(0, "2________________________________________", ubi + 300, ubicay, 0);
            ubicay -= dboloshigo;
            cb.ShowTextAligned(0, "3. Número de Seguro Social: ", ubi, ubicay, 0);
            cb.ShowTextAligned(0, heding[28], ubi + 308, ubicay, 0);
            cb.ShowTextAligned(0, "3________________________________________", ubi + 300, ubicay, 0);
            ubicay -= dboloshigo;
            cb.ShowTextAligned(0, "4. Nombre del Cónyuge: ", ubi, ubicay, 0);
            cb.ShowTextAligned(0, heding[43] + " " + heding[59] + " " + heding[44] + " " + heding[45], ubi + 308, ubicay, 0);
            cb.ShowTextAligned(0, "4________________________________________", ubi + 300, ubicay, 0);
            ubicay -= dboloshigo;
            cb.ShowTextAligned(0, "5. Número de Seguro Social del Cónyuge: ", ubi, ubicay, 0);
            cb.ShowTextAligned(0, heding[46], ubi + 308, ubicay, 0);
            cb.ShowTextAligned(0, "5________________________________________", ubi + 300, ubicay, 0);
            ubicay -= dboloshigo;
            cb.ShowTextAligned(0, "6. USUARIO: ", ubi, ubicay, 0);
            cb.ShowTextAligned(0, "6________________________________________", ubi + 300, ubicay, 0);
            ubicay -= dboloshigo;
            cb.ShowTextAligned(0, "7. PALABRA CLAVE: ", ubi, ubicay, 0);
            cb.ShowTextAligned(0, "7________________________________________", ubi + 300, ubicay, 0);
            ubicay -= dboloshigo;
            // Mensage is placed at x = 343, while Mensage2 and Mensage3 below go at x = 143 with
            // their rules at x = 135. All three rows carry the same label.
            cb.ShowTextAligned(0, "11. Mensaje", ubi, ubicay, 0);
            cb.ShowTextAligned(0, Mensage, ubi + 308, ubicay, 0);
            cb.ShowTextAligned(0, "11________________________________________", ubi + 100, ubicay, 0);

            ubicay -= dboloshigo;
            cb.ShowTextAligned(0, "11. Mensaje", ubi, ubicay, 0);
            cb.ShowTextAligned(0, Mensage2, ubi + 108, ubicay, 0);
            cb.ShowTextAligned(0, "11________________________________________", ubi + 100, ubicay, 0);

            ubicay -= dboloshigo;
            cb.ShowTextAligned(0, "11. Mensaje", ubi, ubicay, 0);
            cb.ShowTextAligned(0, Mensage3, ubi + 108, ubicay, 0);
            cb.ShowTextAligned(0, "11________________________________________", ubi + 100, ubicay, 0);
        } 
        // Layout 3 draws its first header line at the starting baseline without stepping down
        // first. It stacks four centered lines, leaves a 40-point gap, then numbers items 1 to 11,
        // with all three messages at x = 343.
        if (tIp == 3)
        {
            cb.ShowTextAligned(1, "Departamento de Hacienda.", ubi + 271, ubicay, 0);
            ubicay -= dboloshigo;
            cb.ShowTextAligned(1, "Estado Libre Asociado de Puerto Rico.", ubi + 271, ubicay, 0);
            ubicay -= dboloshigo;
            cb.ShowTextAligned(1, "Planilla de Contribución sobre Ingresos de Individuos.", ubi + 271, ubicay, 0);
            ubicay -= dboloshigo;
            cb.ShowTextAligned(1, "Vitacora" , ubi + 271, ubicay, 0);
            ubicay -= dboloshigo*2;
            cb.ShowTextAligned(0, "1. Nombre de la planilla Formulario: ", ubi, ubicay, 0);
            cb.ShowTextAligned(0, "1________________________________________", ubi + 300, ubicay, 0);
            ubicay -= dboloshigo;
            cb.ShowTextAligned(0, "2. Año Contributivo:  ", ubi, ubicay, 0);
            cb.ShowTextAligned(0, heding[15], ubi + 308, ubicay, 0);
            cb.ShowTextAligned(0, "2________________________________________", ubi + 300, ubicay, 0);
            ubicay -= dboloshigo;
            cb.ShowTextAligned(1, "AÑO COMENZADO: " + heding[12] + "/" + heding[13] + "/" + heding[14] + "           AÑO TERMINADO: " + heding[21] + "/" + heding[16] + "/" + heding[15], ubi + 271, ubicay, 0);
            ubicay -= dboloshigo;
            ubi = 35;
            cb.ShowTextAligned(0, "3. Nombre del Contribuyente: ", ubi, ubicay, 0);
            cb.ShowTextAligned(0, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], ubi + 308, ubicay, 0);
            cb.ShowTextAligned(0, "3________________________________________", ubi + 300, ubicay, 0);
            ubicay -= dboloshigo;
            cb.ShowTextAligned(0, "4. Número de Seguro Social: ", ubi, ubicay, 0);
            cb.ShowTextAligned(0, heding[28], ubi + 308, ubicay, 0);
            cb.ShowTextAligned(0, "4________________________________________", ubi + 300, ubicay, 0);
            ubicay -= dboloshigo;
            cb.ShowTextAligned(0, "5. Nombre del Cónyuge: ", ubi, ubicay, 0);
            cb.ShowTextAligned(0, heding[43] + " " + heding[59] + " " + heding[44] + " " + heding[45], ubi + 308, ubicay, 0);
            cb.ShowTextAligned(0, "5________________________________________", ubi + 300, ubicay, 0);
            ubicay -= dboloshigo;
            cb.ShowTextAligned(0, "6. Número de Seguro Social del Cónyuge: ", ubi, ubicay, 0);
            cb.ShowTextAligned(0, heding[46], ubi + 308, ubicay, 0);
            cb.ShowTextAligned(0, "6________________________________________", ubi + 300, ubicay, 0);
            ubicay -= dboloshigo;
            cb.ShowTextAligned(0, "7. USUARIO: ", ubi, ubicay, 0);
            cb.ShowTextAligned(0, "7________________________________________", ubi + 300, ubicay, 0);
            ubicay -= dboloshigo;
            cb.ShowTextAligned(0, "8. PALABRA CLAVE: ", ubi, ubicay, 0);
            cb.ShowTextAligned(0, "8________________________________________", ubi + 300, ubicay, 0);
            ubicay -= dboloshigo;
            cb.ShowTextAligned(0, "9. Mensaje", ubi, ubicay, 0);
            cb.ShowTextAligned(0, Mensage, ubi + 308, ubicay, 0);
            cb.ShowTextAligned(0, "9________________________________________", ubi + 300, ubicay, 0);
            
            ubicay -= dboloshigo;
            cb.ShowTextAligned(0, "10. Mensaje", ubi, ubicay, 0);
            cb.ShowTextAligned(0, Mensage2, ubi + 308, ubicay, 0);
            cb.ShowTextAligned(0, "10________________________________________", ubi + 300, ubicay, 0);

            ubicay -= dboloshigo;
            cb.ShowTextAligned(0, "11. Mensaje", ubi, ubicay, 0);
            cb.ShowTextAligned(0, Mensage3, ubi + 308, ubicay, 0);
            cb.ShowTextAligned(0, "11________________________________________", ubi + 300, ubicay, 0);
        }
        // Closes the text block opened before the layout branches, which every layout shares.
        // Closing the document then writes the file to disk.
        cb.EndText();
        doc.Close();
        return true;
    }
    catch (Exception exp)
    {
        // Only the exception message reaches the user; the caller sees just the false result.
        MessageBox.Show(exp.Message);
        return false;
    }
}
}
}
