using Xunit;

namespace GarveMex.Tests
{
    public class HaciendaTests
    {
        // Formhacienda: Load reads the client's Saletax3 record into the boxes and shows the
        // heading; GUARDAR writes the boxes back under the same key.
        [Fact]
        public void LoadsAndSavesTheRecord()
        {
            using (var cl = new Cliente())
            {
                cl.SaveI(cl.dt.Intro, Cliente.Record(270, 37, "COLMADO LA ESQUINA", 10, "66-5556667"));
                string[] guardado = Cliente.Record(160, 2, "REGISTRO 123", 12, "EJE-12", 47, "SEIF-47", 110, "GENERAL", 115, "1", 116, "0");
                cl.SaveI(cl.dt.Saletax3, guardado);
                using (var f = Pantalla.Abre<Formhacienda>(cl))
                {
                    Assert.Empty(Pantalla.Mensajes);
                    Assert.Equal("COLMADO LA ESQUINA   66-5556667", ((System.Windows.Forms.Label)Pantalla.Campo(f, "label1")).Text);
                    var t71 = (System.Windows.Forms.TextBox)Pantalla.Campo(f, "textBox71");
                    Assert.Equal("REGISTRO 123", t71.Text);
                    Assert.Equal("EJE-12", ((System.Windows.Forms.TextBox)Pantalla.Campo(f, "textBox81")).Text);
                    Assert.Equal("SEIF-47", ((System.Windows.Forms.TextBox)Pantalla.Campo(f, "textBox116")).Text);
                    Assert.Equal("GENERAL", ((System.Windows.Forms.TextBox)Pantalla.Campo(f, "textBox179")).Text);
                    Assert.True(Pantalla.Caja(f, 19).Checked);
                    Assert.False(Pantalla.Caja(f, 20).Checked);

                    t71.Text = "REGISTRO 456";
                    Pantalla.Caja(f, 20).Checked = true;
                    Pantalla.Corre(f, "button1_Click");
                    string[] r = cl.c.BinRecordLectorI(Cliente.Id + cl.dt.Saletax3, cl.Servidor);
                    Assert.Equal("marcador", r[0]);
                    Assert.Equal("REGISTRO 456", r[2]);
                    Assert.Equal("EJE-12", r[12]);
                    Assert.Equal("GENERAL", r[110]);
                    Assert.Equal("1", r[115]);
                    Assert.Equal("1", r[116]);
                }
            }
        }
    }
}
