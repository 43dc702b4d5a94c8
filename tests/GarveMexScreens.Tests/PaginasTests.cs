using System.Linq;
using Xunit;

namespace GarveMex.Tests
{
    public class PaginasTests
    {
        // The pages the entry points write: entries that don't fit go on to a copy of the page,
        // and a student licence prints its mark instead of VOID.
        [Fact]
        public void EntriesContinueOnANewPageUnderTheStudentMark()
        {
            using (var cl = new Cliente())
            {
                string[] filas = Enumerable.Range(0, 150).Select(i => "FILA " + i).ToArray();
                var l = new Classpdflistasgenericas { Direcion_Generar_pdf = cl.Salida, Vercionestudiantyl = true, TipoPlanilla = 2, Ano = "2024" };

                Assert.True(l.Listagenerica(Cliente.Record(40, 37, "EMPRESA INC"), filas, 1));

                var paginas = Pantalla.Paginas(l.pdf_generado);
                Assert.Equal(2, paginas.Count);
                PdfTexts.At(paginas[0], "FILA 62", 74, 62);
                PdfTexts.At(paginas[0], "FILA 63", 306 + 34 + 10, 682);
                PdfTexts.At(paginas[1], "EMPRESA INC", 40, 720);
                PdfTexts.At(paginas[1], "FILA 126", 74, 682);
                Assert.True(paginas.All(p => PdfTexts.Has(p, "LICENCIA ESTUDIANTIL                      LICENCIA ESTUDIANTIL") && !PdfTexts.Has(p, "VOID")));
            }
        }
    }
}
