// Writes an example client, 1234, in the data folder "ejemplo" of the current directory, through
// automlib's record store: its intro record (heading), its W2 record and its e-file record.
// Run with Mono's C# shell, after a build (README):
//   csharp -r:fenroria/src/bin/Debug/net48/automlib.dll fenroria/datosdeejemplo.csx
var c = new automlib.Cautom();
var dt = new automlib.Clasedata();
string carpeta = System.IO.Path.GetFullPath("ejemplo");
string cliente = "1234";

// The intro record: the slots the e-file screens read (name, SSN, spouse, home and postal
// address, phone, fax, e-mail); the others blank.
var heading = new string[251];  // the size Formadreesstandar saves it with
for (int i = 0; i < heading.Length; i++) heading[i] = "";
heading[24] = "JUAN"; heading[23] = "A"; heading[22] = "DEL PUEBLO"; heading[29] = "RIVERA";
heading[28] = "123-45-6789";
heading[43] = "MARIA"; heading[59] = "B"; heading[44] = "LOPEZ"; heading[45] = "CRUZ";
heading[46] = "987-65-4321";
heading[7] = "CALLE LUNA 10"; heading[8] = ""; heading[75] = "SAN JUAN"; heading[77] = "PR";
heading[3] = "00901"; heading[84] = "";
heading[4] = "PO BOX 100"; heading[5] = ""; heading[76] = "SAN JUAN"; heading[74] = "PR";
heading[6] = "00902"; heading[83] = "";
heading[1] = "787"; heading[25] = "5550100"; heading[2] = ""; heading[26] = "";
heading[27] = "juan@example.com";
c.GuardadatabinI(heading, cliente + dt.Intro, carpeta);

var w2data = new string[153];
for (int i = 0; i < w2data.Length; i++) w2data[i] = "";
c.GuardadatabinI(w2data, cliente + dt.W2data, carpeta);

// The e-file record: nothing filed yet.
var efs = new automlib.Efiledataextra(carpeta, cliente);
efs.guarda();
System.Console.WriteLine("cliente " + cliente + " en " + carpeta);
