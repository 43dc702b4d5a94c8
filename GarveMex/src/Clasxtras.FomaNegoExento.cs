/*
 * Fills two pages of a PDF form by stamping text, check marks and amounts at fixed coordinates
 * over the pages of a template PDF embedded as a manifest resource. FomaNegoExento copies template
 * page 1 into NegExen1.pdf and fills it from heding (header text) and datas (check-box flags and
 * amounts). FomaExentoPagina2 does the same with template page 2, writing AnejoNegExen2.pdf. Each
 * method builds, fills and closes its own Document, sets the shared field pdf_generado to its
 * output name, and uses the fields Vercionestudiantyl and datasalidasyactivado to choose between a
 * rotated license banner and a large VOID mark. Once Vercionestudiantyl has set
 * datasalidasyactivado to true, neither method resets it, so it stays true for later calls. Both
 * return true on success and false after passing a message to Cautom.trampa.
 */
using System;
using System.Reflection;
using System.Windows.Forms;
using System.Resources;
using System.Drawing;
using System.IO;
using System.Web;
using TributaLib;
using iTextSharp.text;
using iTextSharp.text.pdf;
using automlib;
namespace GarveMex

    //------------------------------------------------------------
    //
    //  Clases Complementarias NG VEN011 "PARTE I"
    //
    //-------------------------------------------------------------
{
public partial class Clasxtras


{
#region Public Methods
    /// <summary>
    /// Needs heding to hold at least 84 entries (index 83 is read) and datas at least 37 (index 36
    /// is read). A shorter array throws IndexOutOfRangeException, which the general catch turns
    /// into a false return.
    /// </summary>
    public bool FomaNegoExento(string[] datas, string[] heding)

{
try
{
// Prefix of the manifest resource name. GetManifestResourceStream returns null when no resource
// has exactly this prefix plus "PINC4.pdf", so renaming the resource or the prefix breaks template
// loading.
string fonte = "ngexdll.";
System.Reflection.Assembly asm = System.Reflection.Assembly.GetExecutingAssembly();
bool empreessav = false;
iTextSharp.text.pdf.PdfReader MyReader = new iTextSharp.text.pdf.PdfReader(asm.GetManifestResourceStream(fonte + "PINC4.pdf"));
Int32 pageCount = MyReader.NumberOfPages;
// The new document takes the template page's size, so the imported page lines up one to one with
// the stamped coordinates below.
iTextSharp.text.Rectangle psize = MyReader.GetPageSize(1);
float width = psize.Width;
float height = psize.Height;
// In this method yb is the horizontal x coordinate and xb the vertical y coordinate, despite their
// names. PDF coordinates start at the bottom-left corner, so subtracting from xb moves text down
// the page.
float lx = width;
float ly = height;
Cautom ca = new Cautom();
float yb = lx;
float xb = ly;
// Base row pitch in points. Amounts such as fontsUp * 1.65 step down by a fraction of a row, so
// changing this value shifts every field placed relative to it.
float fontsUp = 12.1F;
float startX = lx;
float startY = ly;
// The 50-point margins do not affect text drawn through DirectContent, which uses absolute page
// coordinates.
Document document = new Document(psize, 50, 50, 50, 50);
pdf_generado = "NegExen1.pdf";
//------------
      PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, System.IO.FileMode.Create));
      document.Open();
PdfContentByte cb = writer.DirectContent;
// The template page is drawn at the origin, so every coordinate below refers to a position on the
// template itself.
document.NewPage();
PdfImportedPage page = writer.GetImportedPage(MyReader, 1);
cb.AddTemplate(page, 0, 0);

// fb is used for all form text and the VOID mark, fb2 only for the license banner. Neither font is
// embedded in the output.
BaseFont fb = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
BaseFont fb2 = BaseFont.CreateFont("Courier", BaseFont.CP1250, BaseFont.NOT_EMBEDDED);
// Header row anchor, measured from the top-right corner. For example, a 612 x 792 page gives
// startX = 172 and startY = 694.
startY -= 98;
startX -= 440;

cb.BeginText();
// The font set here stays in effect for every later text block until SetFontAndSize is called
// again.
cb.SetFontAndSize(fb, 9);
  // All six header values share one baseline. startX advances by fixed steps (30, 40, 74, 30, 40),
  // while the +10 and -5 offsets apply only to their own call and do not carry over into startX.
  cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[12], startX, startY, 0);
cb.EndText();
startX += 30;
cb.BeginText();
cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[13], startX, startY, 0);
cb.EndText();
startX += 40;
cb.BeginText();
cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[14], startX + 10, startY, 0);
cb.EndText();
startX += 74;
cb.BeginText();
cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[21], startX - 5, startY, 0);
cb.EndText();
startX += 30;
cb.BeginText();
cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[16], startX, startY, 0);
cb.EndText();
startX += 40;
cb.BeginText();
cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[15], startX, startY, 0);
cb.EndText();
// Second header line: four values joined with two spaces, placed 490 points left of the right edge
// and 115 below the top.
yb -= 490;
xb -= 115;
cb.BeginText();
cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[24] + "  " + heding[23] + "  " + heding[22] + "  " + heding[29], yb, xb, 0);
cb.EndText();
yb += 199;
xb -= 2;
cb.BeginText();
cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[10], yb, xb, 0);
cb.EndText();
xb -= fontsUp * 1.65f;
cb.BeginText();
cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[11], yb, xb, 0);
cb.EndText();

string sCompletes = heding[4] + " " + heding[5];
 xb -= 2;
// From here yb is an absolute distance from the left edge, not an offset from the width.
yb = 40;
cb.BeginText();
if (sCompletes.Length <= 30)
    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, sCompletes, yb, xb, 0);
if (sCompletes.Length > 30)
    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, sCompletes.Substring(0, 30), yb, xb, 0);
if (sCompletes.Length <= 60 && sCompletes.Length > 30)
    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, sCompletes.Substring(30), yb, xb - 9, 0);
if (sCompletes.Length > 60)
    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, sCompletes.Substring(30, 30), yb, xb - 9, 0);
if (sCompletes.Length <= 90 && sCompletes.Length > 60)
    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, sCompletes.Substring(60), yb, xb - 18, 0);
if (sCompletes.Length > 90)
    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, sCompletes.Substring(60, 30), yb, xb - 18, 0);
if (sCompletes.Length > 90 && sCompletes.Length < 120)
    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, sCompletes.Substring(90), yb, xb - 27, 0);
// For lengths over 130 the fourth line holds characters 90 to 124, and anything past 125 is not
// printed.
if (sCompletes.Length > 130)
    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, sCompletes.Substring(90, 35), yb, xb - 27, 0);
cb.EndText();
// Moves below the three wrapped lines (3 x 9 = 27 points), whatever the actual number of lines.
xb -= 27;
cb.BeginText();
// Prints two values joined by a hyphen, 203 points right of the wrapped block.
cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[6] + "-" + heding[83], yb + 203, xb, 0);
cb.EndText();
 xb -= 22;
sCompletes = heding[7] + "  " + heding[8];
cb.BeginText();
if (sCompletes.Length <= 40)
    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, sCompletes, yb, xb, 0);
if (sCompletes.Length > 40)
    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, sCompletes.Substring(0, 40), yb, xb, 0);
if (sCompletes.Length <= 100 && sCompletes.Length > 40)
    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, sCompletes.Substring(40), yb, xb - 9, 0);
if (sCompletes.Length > 100)
    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, sCompletes.Substring(40, 40), yb, xb - 9, 0);
cb.EndText();
cb.BeginText();
// yb and xb are set absolutely or relative to the previous row here, so reordering these blocks
// changes where later fields land.
yb = 45;
xb -= 38;
cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[9], yb, xb, 0);
cb.EndText();
// heding[2] goes at x = 315, 40 points above the previous row.
yb = 315;
xb += 40;
cb.BeginText();
cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[2], yb, xb, 0);
cb.EndText();
yb += 4;
cb.BeginText();
// This is printed only when the value has at least 8 characters. Remove(4, 4) drops characters
// 4-7, so "12345678" prints "1234" here, and Remove(0, 4) below prints "5678". A shorter value
// leaves both spots empty.
if (heding[26].Length >= 8)
    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[26].Remove(4, 4), yb + 20, xb, 0);
cb.EndText();
// The second half of heding[26] is printed 25 points to the right of the first half. Both halves
// carry the extra +20 offset, so the first lands at x = 339 and the second at x = 364.
yb += 25;
cb.BeginText();
if (heding[26].Length >= 8)
    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[26].Remove(0, 4), yb + 20, xb, 0);
cb.EndText();

// Two rows down. heding[17], heding[18] and heding[19] are spaced 30 points apart, starting at x =
// 329.
xb -= fontsUp * 2;
yb -= 15;
cb.BeginText();
cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[17], yb, xb, 0);
cb.EndText();
yb += 30;
cb.BeginText();
cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[18], yb, xb, 0);
cb.EndText();
yb += 30;
cb.BeginText();
cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[19], yb, xb, 0);
cb.EndText();
xb -= fontsUp * 1.6f;
// Back to x = 314. heding[20] and heding[27] go on successive rows, 1.6 rows apart.
yb -= 75;
cb.BeginText();
cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[20], yb, xb, 0);
cb.EndText();

xb -= fontsUp * 1.6f;
cb.BeginText();
cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, heding[27], yb, xb, 0);
cb.EndText();
// Check-box pair for datas[30]. "1" marks the box at x = 226 and "0" the box 34 points to the
// right. Any other value marks neither.
yb -= 88;
xb += fontsUp * 1.9f;
if (datas[30] == "1")
    {
        // Each mark is drawn at size 10, after which the size becomes 8.5. Later text is therefore
        // 8.5 if any mark was drawn above it, and otherwise stays at 9.
        cb.SetFontAndSize(fb, 10);
        cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", yb, xb, 0);
        cb.EndText();
        cb.SetFontAndSize(fb, 8.5f);
    }
yb += 34;
if (datas[30] == "0")
    {
        cb.SetFontAndSize(fb, 10);
        cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", yb, xb, 0);
        cb.EndText();
        cb.SetFontAndSize(fb, 8.5f);
    }

// Absolute position for the datas[36] mark: x = 551, 75 points below the top.
yb = 551;
xb = ly - 75;
if (datas[36] == "1")
    {
        cb.SetFontAndSize(fb, 10);
        cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", yb, xb, 0);
        cb.EndText();
        cb.SetFontAndSize(fb, 8.5f);
    }
// Both pairs share the baseline 248 points below the top. datas[31] uses x = 85 for "1" and 131
// for "0"; datas[32] uses 214 for "1" and 266 for "0".
yb = 85;
xb = ly - 248;
if (datas[31] == "1")
    {
        cb.SetFontAndSize(fb, 10);
        cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", yb, xb, 0);
        cb.EndText();
        cb.SetFontAndSize(fb, 8.5f);
    }
yb += 46;
if (datas[31] == "0")
    {
        cb.SetFontAndSize(fb, 10);
        cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", yb, xb, 0);
        cb.EndText();
        cb.SetFontAndSize(fb, 8.5f);
    }
yb += 83;
if (datas[32] == "1")
    {
        cb.SetFontAndSize(fb, 10);
        cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", yb, xb, 0);
        cb.EndText();
        cb.SetFontAndSize(fb, 8.5f);
    }
yb += 52;
if (datas[32] == "0")
    {
        cb.SetFontAndSize(fb, 10);
        cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", yb, xb, 0);
        cb.EndText();
        cb.SetFontAndSize(fb, 8.5f);
    }

// Amount grid, right-aligned so numbers end at the column edge. The two columns are 93 points
// apart (92 + 1). Adding 93 to yb switches to the right column and subtracting 93 switches back.
// Each cell prints datas[1] passed through ca.FormatNumeroComayCent with 8.
yb = lx - 136;
 xb -= fontsUp * 1f;

cb.BeginText();
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
// Each row steps down 0.95 of fontsUp, which is 11.495 points.
xb -= fontsUp * 0.95f;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * 0.95f;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * 0.95f;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
yb += 92 + 1;

xb -= fontsUp * 0.95f;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * 0.95f;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * 0.95f;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
yb -= 92 + 1;
// Nudges the baseline up 2 points before the next block of rows, to realign with the template
// lines.
xb += 2;
xb -= fontsUp * 0.95f;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * 0.95f;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * 0.95f;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * 0.95f;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * 0.95f;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * 0.95f;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * 0.95f;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
yb += 92 + 1;
xb -= fontsUp * 0.95f;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
yb -= 92 + 1;
xb -= 2;
xb -= fontsUp * 0.95f;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * 0.95f;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * 0.95f;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
yb += 92 +1;
// Raises the baseline 1 point. dxx then sets the row pitch: 0.9 gives 10.89 points per row.
xb++;
float dxx = 0.9f; // con  ese valor se cambia tamaño de  rreglon
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
yb -= 92 + 1;
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
yb += 92 + 1;
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
yb -= 92 + 1;
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
yb += 92 + 1;
// A pitch of 0.85 gives 10.285 points for these six rows.
dxx = 0.85f; // con  ese valor se cambia tamaño de  rreglon
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
yb -= 92 + 1;


// Restores the 10.89-point pitch and lowers the baseline 1 point for the last rows.
dxx = 0.9f;
xb--;
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
yb += 92 + 1;
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
yb -= 92 + 1;
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
yb += 92 + 1;
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
xb -= fontsUp * dxx;
cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), yb, xb, 0);
// All amount cells above share this single text block.
cb.EndText();
 cb.BeginText();
// Drawn only when empreessav is true. It is set to false at the top of this method and not changed
// afterwards. The text sits 50 points from the right edge and 2 above the bottom (height - height
// is 0).
if (empreessav)
    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.Company, lx - 50, height - height + 2, 0);
cb.EndText();
// Sets datasalidasyactivado so the VOID mark below is skipped. The banner is drawn twice, at x =
// width - 420 and width - 220, in 17-point Courier rotated 90 degrees, right-aligned so each line
// ends 52 points below the top.
if (Vercionestudiantyl)
{
    datasalidasyactivado = true;
    cb.SetFontAndSize(fb2, 17);
    cb.BeginText();
    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", lx - 420, height - 52, 90);
    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", lx - 220, height - 52, 90);
    cb.EndText();

}
// Unless the license branch above ran, this depends on whatever value datasalidasyactivado already
// held. When it is false, a 170-point VOID mark is drawn with its right edge 20 points from the
// page edge.
if (!datasalidasyactivado)
{
    cb.SetFontAndSize(fb, 170);
    cb.BeginText();
    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "VOID", lx - 20, height - 352, 0);
    cb.EndText();
}
// Closing the document completes the PDF output. This must come after all drawing, or the file is
// left unfinished.
document.Close();
return true;
}
catch (iTextSharp.text.DocumentException dex)
{
    // Reports the failure through trampa with code 1 and the exception message, then returns
    // false.
    Cautom ccu = new Cautom();
   ccu.trampa(1, ".errror  creando d1" + dex.Message);
   return false;
}
catch (System.IO.IOException ioex)
{
    Cautom ccu = new Cautom();
   ccu.trampa(1, ".errror  creando d1" + ioex.Message);

    return false;
}
catch (Exception)
{
    // Other exceptions, including out-of-range indexes into datas or heding, are reported without
    // their message.
    Cautom ccu = new Cautom();
   ccu.trampa(1, ".errror  creando d1");
    return false;
}
}


//-------------------------------------------------------------------------------------------------------
//------------------------------------PAGINA  NEGOOCIACION EXENTO PAGINA 2
//-------------------------------------------------------------------------------------------------------
public bool FomaExentoPagina2(string[] datas, string[] heding)
{
// Fills template page 2. Every check mark and every amount cell reads datas[1]. In this method yb
// is the vertical coordinate and xb the horizontal one. PP holds the x position of the check-mark
// column.
try
{
string fonte = "ngexdll.";
System.Reflection.Assembly asm = System.Reflection.Assembly.GetExecutingAssembly();
bool empreessav = false;
iTextSharp.text.pdf.PdfReader MyReader = new iTextSharp.text.pdf.PdfReader(asm.GetManifestResourceStream(fonte + "PINC4.pdf"));
Int32 pageCount = MyReader.NumberOfPages;
// Uses page 2's size and imports page 2, so the template must have at least two pages.
iTextSharp.text.Rectangle psize = MyReader.GetPageSize(2);
float width = psize.Width;
float height = psize.Height;
float lx = width;
float ly = height;
Cautom ca = new Cautom();
float yb = ly;
float xb = lx;
float PP = lx;
 float fontsUp = 12.1F;
pdf_generado = "AnejoNegExen2.pdf";
Document document = new Document(psize, 50, 50, 50, 50);
//------------
      PdfWriter writer = PdfWriter.GetInstance(document, new FileStream(pdf_generado, System.IO.FileMode.Create));
      document.Open();
PdfContentByte cb = writer.DirectContent;
document.NewPage();
PdfImportedPage page = writer.GetImportedPage(MyReader, 2);
cb.AddTemplate(page, 0, 0);
BaseFont fb = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
  BaseFont fb2 = BaseFont.CreateFont("Courier", BaseFont.CP1250, BaseFont.NOT_EMBEDDED);
// The base size here is 8.5. Each mark switches to 10 and then back to 8.5, so all text in this
// method prints at 8.5.
cb.SetFontAndSize(fb, 8.5f);
  // exento
  PP = lx - 557;
 // The first row sits 70 points below the top. Marks go at PP = width - 557 and the value itself
 // at width - 260.
 yb = height - 70;
  if (datas[1] == "1")
  {
      cb.SetFontAndSize(fb, 10f); cb.BeginText();
      cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", PP, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
  }
  xb = lx - 260;
  cb.BeginText();
       cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, datas[1], xb, yb, 0); cb.EndText();

       // The row pitch becomes 12.85 points for the next twelve rows.
       fontsUp += 0.75f;
  yb -= fontsUp;
  // clausula  conf
  if (datas[1] == "1") // posicion recepcion a
  {
      cb.SetFontAndSize(fb, 10f); cb.BeginText();
      cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", PP, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
  }
  cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, datas[1], xb, yb, 0); cb.EndText();

        yb -= fontsUp;

        if (datas[1] == "1") // posicion recepcion b
        {
            cb.SetFontAndSize(fb, 10f); cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", PP, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
        } cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, datas[1], xb, yb, 0); cb.EndText();

        yb -= fontsUp;
        if (datas[1] == "1") // posicion recepcion c
        {
            cb.SetFontAndSize(fb, 10f); cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", PP, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
        } cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, datas[1], xb, yb, 0); cb.EndText();
        yb -= fontsUp;
        if (datas[1] == "1") 
        {
            cb.SetFontAndSize(fb, 10f); cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", PP, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
        } cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, datas[1], xb, yb, 0); cb.EndText();
        yb -= fontsUp;

        if (datas[1] == "1")// posicion recepcion f 
        {
            cb.SetFontAndSize(fb, 10f); cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", PP, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
        } cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, datas[1], xb, yb, 0);
       cb.EndText();
        yb -= fontsUp;
        if (datas[1] == "1") // posicion recepcion g
        {
            cb.SetFontAndSize(fb, 10f); cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", PP, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
        }  cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, datas[1], xb, yb, 0);
       cb.EndText();
        yb -= fontsUp;
        if (datas[1] == "1") // posicion recepcion h
        {
            cb.SetFontAndSize(fb, 10f); cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", PP, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
        }  cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, datas[1], xb, yb, 0);
       cb.EndText();
        yb -= fontsUp;
        if (datas[1] == "1") // posicion recepcion i
        {
            cb.SetFontAndSize(fb, 10f); cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", PP, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
        } cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, datas[1], xb, yb, 0);
       cb.EndText();
        yb -= fontsUp;
        if (datas[1] == "1") // posicion recepcion j
        {
            cb.SetFontAndSize(fb, 10f); cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", PP, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
        } cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, datas[1], xb, yb, 0);
       cb.EndText();
        yb -= fontsUp;
        if (datas[1] == "1") // posicion recepcion k
        {
            cb.SetFontAndSize(fb, 10f); cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", PP, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
        } cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, datas[1], xb, yb, 0);
       cb.EndText();
        yb -= fontsUp;
        if (datas[1] == "1") // posicion recepcion l
        {
            cb.SetFontAndSize(fb, 10f); cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", PP, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
        } cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, datas[1], xb, yb, 0);
        cb.EndText();
        // destino consignatario
        yb -= fontsUp + 49 ;
        xb = lx - 557 + 178 ;
        if (datas[1] == "1") // posicion destino cons  a, b
        {
            cb.SetFontAndSize(fb, 10f);
            cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", xb, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
        } xb += 39;
        if (datas[1] == "1") // posicion destino cons  c, d
        {
            cb.SetFontAndSize(fb, 10f);
            cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", xb, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
        }
// alineando los siguiente textos
         xb = lx - 557;
        fontsUp += 4.9f;
        yb -= 42;
        if (datas[1] == "1") // posicion destino cons e
        {
            cb.SetFontAndSize(fb, 10f);
            cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", xb, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
        }       yb -= fontsUp;
         if (datas[1] == "1") // posicion destino cons f
        {
            cb.SetFontAndSize(fb, 10f);
            cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", xb, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
        }  yb -= fontsUp;
        if (datas[1] == "1") // posicion destino cons g
        {
            cb.SetFontAndSize(fb, 10f);
            cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", xb, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
        }  yb -= fontsUp;
        if (datas[1] == "1") // posicion destino cons h
        {
            cb.SetFontAndSize(fb, 10f);
            cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", xb, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
        }  yb -= fontsUp;
        if (datas[1] == "1") // posicion destino cons i
        {
            cb.SetFontAndSize(fb, 10f);
            cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", xb, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
        }  yb -= fontsUp;
        if (datas[1] == "1") // posicion destino cons j
        {
            cb.SetFontAndSize(fb, 10f);
            cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "X", xb, yb, 0); cb.EndText(); cb.SetFontAndSize(fb, 8.5f);
        } yb -= fontsUp;
         // Restores the 12.85 pitch for the amount rows below.
         fontsUp -= 4.9f;
//----------------------------------------------
//    ultimos numeicos movietos de factiura aqui asta abajo
         xb += 416;
         yb -= 51;
         //-------------
         cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
        yb -= fontsUp;
       cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
        xb += 94;
        yb -= fontsUp;
       cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
        xb -= 94;
       // Row gaps vary by multipliers of fontsUp, such as 1.69 rows here, to follow the template's
       // uneven line spacing.
       yb -= fontsUp * 1.69f;
       cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
        yb -= fontsUp;
       cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
        xb += 94;
       yb -= fontsUp * 0.89f;
        cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
       yb -= fontsUp * 1.6f;
       cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
        xb -= 94;
       yb -= fontsUp * 2f;
       // The pitch drops to 11.95 points for the remaining rows.
       fontsUp -= 0.9f;
        cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
       yb -= fontsUp;
       cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
       yb -= fontsUp;
       cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
        xb += 94;
        yb -= fontsUp;
        cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
        yb -= fontsUp;
       cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
        yb -= fontsUp;
       cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
        cb.BeginText();
        // An extra cell in the same row, 296 points left of the right column and 2 points lower.
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb - 296, yb -2, 0);
       cb.EndText();
        xb -= 94;
        yb -= fontsUp;
        cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
        xb += 94;
               yb -= fontsUp;
        cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
        cb.BeginText();
        // An extra cell 176 points left of the right column, also 2 points lower.
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb - 176, yb -2, 0);
       cb.EndText();
        yb -= fontsUp;
        cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
       yb -= fontsUp * 2;
       xb -= 94;
       cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
       yb -= fontsUp;
       cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
        xb += 94;
               yb -= fontsUp;
       cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb, yb, 0);
       cb.EndText();
        yb -= fontsUp;
       cb.BeginText();
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.FormatNumeroComayCent(datas[1], 8), xb , yb, 0);
       cb.EndText();
        cb.BeginText();
        // Drawn only when empreessav is true; it is set to false above and not changed in this
        // method.
        if (empreessav)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, ca.Company, lx - 50, height - height + 2, 0);
        cb.EndText();
        // Sets datasalidasyactivado and draws the rotated 17-point Courier license banner at the
        // same positions as on page 1.
        if (Vercionestudiantyl)
        {
            datasalidasyactivado = true;
            cb.SetFontAndSize(fb2, 17);
            cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", lx - 420, height - 52, 90);
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", lx - 220, height - 52, 90);
            cb.EndText();

        }
        if (Vercionestudiantyl)
        {
            datasalidasyactivado = true;
            cb.SetFontAndSize(fb2, 17);
            cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", lx - 420, height - 52, 90);
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL", lx - 220, height - 52, 90);
            cb.EndText();

        }

        // Draws the 170-point VOID mark when datasalidasyactivado is false, at the same place as
        // on page 1.
        if (!datasalidasyactivado)
        {
            cb.SetFontAndSize(fb, 170);
            cb.BeginText();
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "VOID", lx - 20, height - 352, 0);
            cb.EndText();
        }
        // Completes the PDF output. All drawing must happen before this call.
        document.Close();
        return true;
    }
    catch (Exception)
    {
        // Any exception is reported through trampa with code 1 and no message, and the method
        // returns false.
        Cautom ccu = new Cautom();
        ccu.trampa(1, ".errror  creando d1");
        return false;
    }
}


#endregion
}
}
