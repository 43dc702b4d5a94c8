/*
 * Turns the caller's settings and header data into an indented UTF-8 XML return file. The caller
 * sets the properties first, since Guarda_Sinfinlucro reads them while writing the root and the
 * header. The file is fully written and closed, then checked, then optionally passed to
 * lasador_de_programas.
 */
using System;
using System.Xml;
using System.Xml.XPath;
using automlib;

namespace Garmebex {
	public partial class ClassXLMLSinlucro : automlib.Clasedata {
		private int tipoplanilla=0;
		private int erorcount=0;
		public int TipoPlanilla { get { return tipoplanilla; } set { tipoplanilla = value; } }
		private string servr="";
		public string Servidor { get { return servr; } set { servr = value; } }
		
		private string mmm="";
		public string CantidadaReintNeto { get { return mmm; } set { mmm = value; } }
		
		automlib.Classfechas1 fc=new Classfechas1();
		automlib.Cautom c=new automlib.Cautom();

		/// <summary>
		/// Defaults to true, so unless the caller sets it to false, every save that does not throw
		/// hands the file to lasador_de_programas.Launch.
		/// </summary>
		private bool lla1r=true;
		public bool Prueva { get { return lla1r; } set { lla1r = value; } }
		/// <summary>
		/// Written into the root element by EscritorEfile.Raiz.
		/// </summary>
		private string mmm1="Yes";
		public string Verciongratis { get { return mmm1; } set { mmm1 = value; } }
		private string softwareidm="";
		public string TSoftwareIdm { get { return softwareidm; } set { softwareidm = value; } }

		private string demk19="";
		public string ipsdresss { get { return demk19; } set { demk19 = value; } }
		private string formversion = "";
		public string TFormVersion { get { return formversion; } set { formversion = value; } }
		private string tmacolp = "";
		public string TipopreparadorEsp1ind2 { get { return tmacolp; } set { tmacolp = value; } }
		
		private string tmacolpXXf = "";
		public string cbasica { get { return tmacolpXXf; } set { tmacolpXXf = value; } }
		
		private string tmacolpppkq5m = "";
		public string EFFechaHoradeRadicacion { get { return tmacolpppkq5m; } set { tmacolpppkq5m = value; } }

		private string softwareversion = "";
		public string TSoftwareVersion { get { return softwareversion; } set { softwareversion = value; } }
		
		/// <summary>
		/// Nothing in this method clears cadenaerror, so entries from earlier calls stay in the
		/// list.
		/// </summary>
		public System.Collections.ArrayList cadenaerror=new System.Collections.ArrayList();
		public string listaqerrores1="";
		private string ErrorMessage1="";

		/// <summary>
		/// Writes the exempt organisation return to achivoaguardar: the root with the software
		/// settings and the entity header from heding, Ano and the payment date in efs. It then
		/// checks the file with Valida_Sinfin, which leaves the errors in listaqerrores1 and
		/// cadenaerror; a failure while writing is added to cadenaerror the same way.
		/// </summary>
		public bool Guarda_Sinfinlucro(string achivoaguardar, string clienteid, string[] heding, string Ano, Efiledataextra efs)
		{
			try
			{
				XmlWriterSettings xws = new XmlWriterSettings();
				xws.Indent = true;
				xws.Encoding = System.Text.Encoding.UTF8;
				// The using block flushes and closes the file before Valida_Sinfin reads it;
				// validating inside the block would see an incomplete file.
				using (XmlWriter writer = XmlWriter.Create(achivoaguardar, xws))
				{
					EscritorEfile.Raiz(writer, "PR4807_2023", "http://suri.hacienda.pr.gov.CITNPPRM2023.schema", TSoftwareIdm, TSoftwareVersion, TFormVersion, Verciongratis);
					EscritorEfile.EncabezadoEntidad(writer, Ano, heding, TipopreparadorEsp1ind2, ipsdresss, efs);
					// Ends the innermost element still open after the header; XmlWriter closes any
					// others when it is disposed.
					writer.WriteEndElement();
				}
				Valida_Sinfin(achivoaguardar);
				if (Prueva)
				{
					new automlib.lasador_de_programas(achivoaguardar).Launch();
				}
				// A written file still returns false if validation left any text in
				// listaqerrores1.
				return listaqerrores1 == "";
			}
			catch (Exception y)
			{
				c.trampa(1, y.Message);
				// Each exception adds three entries (DSP, the message, then a dashed separator) so
				// that failures stay grouped in the list.
				cadenaerror.Add(DSP);
				cadenaerror.Add(y.Message);
				cadenaerror.Add("---------------");
				return false;
			}
		}
	}

}
