/*
 * Builds return XML files for two return types. The corporate return uses root PR480.2_2011 and
 * the partnership return uses PR482_2011, and each has one empty IndividualInfo child. Callers set
 * the identification properties, the free-filing flag and Prueva first, because each write method
 * reads them when it writes the root attributes. Every write method follows the same path. It
 * reads the client and setup records with empty-array fallbacks, writes and closes the document,
 * and optionally opens it. It then returns true, or reports the error through trampa and returns
 * false.
 */
using System;
using System.Windows.Forms;
using System.Xml;
using System.IO;
using System.Security;
using System.Security.Cryptography ;
using System.Text;
namespace Garmebex
{
	/// <summary>
	/// Derives from automlib.Clasedata, which supplies the FLargaN and SetupyConfig values that the
	/// write methods use.
	/// </summary>
	public class Class1xlmcorp : automlib.Clasedata 
	{
		private int tipoplanilla;        
		
        public int TipoPlanilla
		{
			get
			{return tipoplanilla;}
			set
			{tipoplanilla= value;}
		}

		/// <summary>
		/// Test-mode flag behind Prueva. It is false by default, so files are not opened after
		/// writing unless a caller turns it on.
		/// </summary>
		private  bool lla18pru=false;
		private  string servr="";
		private string mmm="";
        public string Servidor
		{
			get
			{return servr;}
			set
			{servr= value;}
		}
		
		public string CantidadaReintNeto
		{
			get
			{return mmm;}
			set
			{mmm= value;}
		}

        private automlib.Classfechas1 fc=new automlib.Classfechas1();
		private automlib.Cautom c=new automlib.Cautom();

		/// <summary>
		/// Written verbatim as the FreeTaxForm root attribute. It defaults to "Yes", so every
		/// document is flagged for free filing unless the caller changes it.
		/// </summary>
		private string mmm1="Yes";
		public string Verciongratis
		{
			get
			{return mmm1;}
			set
			{mmm1= value;}
		}

		/// <summary>
		/// These three strings become the SoftwareId, DocumentId and SoftwareVersion attributes. If
		/// left at their empty defaults, they are still written, as empty attribute values.
		/// </summary>
		private string softwareidm="";
		public string TSoftwareIdm
		{
			get
			{return softwareidm;}
			set
			{softwareidm= value;}
		}
		private string formversion="";
		public string TFormVersion
		{
			get
			{return formversion;}
			set
			{formversion= value;}
		}
		private string softwareversion="";
		public string TSoftwareVersion
		{
			get
			{return softwareversion;}
			set
			{softwareversion= value;}
		}

		public bool Prueva
		{
		get
			{return lla18pru;}
		set
			{lla18pru= value;}
		}

		/// <summary>
		/// Writes the corporate return document to achivoaguardar, replacing any existing file
		/// there. It returns whether the whole sequence finished.
		/// </summary>
		public bool Guarda_FormaCorpxlm(string achivoaguardar,string clienteid,string[] heding,string Ano)
		{
			try
			{
				automlib.Efiledataextra ef=new automlib.Efiledataextra();
                automlib.Efiledataextra ef2 = new automlib.Efiledataextra(Servidor, clienteid);
				// A fallback of 200 empty strings, used when a record read returns null, so
				// dataClient and dataSetupd are never null afterwards.
				string [] Dataefiles=new string[200];
				int llleg;
				for(llleg=0;llleg <Dataefiles.Length;llleg++)
				{
					Dataefiles[llleg]="";
					Dataefiles[llleg].Trim();
				}
               
                // The client record key is the client id with FLargaN appended, read through
                // Servidor. The setup record below is read with an empty server argument.
                string[] dataClient = c.BinRecordLectorI(clienteid + FLargaN, Servidor);
				if(dataClient==null)
				{dataClient=Dataefiles;}

				string[] dataSetupd=c.BinRecordLectorI(SetupyConfig,"");
				if(dataSetupd==null)
				{dataSetupd=Dataefiles;}

                
				XmlWriterSettings xws = new XmlWriterSettings();
				xws.Indent = true;
				xws.OmitXmlDeclaration=false;
				xws.ConformanceLevel = ConformanceLevel.Document;
				// Each attribute goes on its own indented line. Document conformance with the
				// declaration kept puts a UTF-8 XML header at the top.
				xws.NewLineOnAttributes=true;
				xws.Encoding=System.Text .Encoding .UTF8 ;
				
				XmlWriter writer = XmlWriter.Create(achivoaguardar, xws);
				// The n1 prefix is bound to the schema namespace here, and the writer emits its
				// xmlns:n1 declaration on this root.
				writer.WriteStartElement("n1", "PR480.2_2011", "http://Hac.ETie.Tax.schemas2011.LongForm");

				// These attributes have no prefix, so they sit in no namespace even though the
				// root element is in n1's.
				writer.WriteAttributeString("SoftwareId",TSoftwareIdm);
				writer.WriteAttributeString("SoftwareVersion",TSoftwareVersion);//Version del programa software
                writer.WriteAttributeString("DocumentId",TFormVersion); 
				writer.WriteAttributeString("FreeTaxForm",Verciongratis);

				// Passing the xmlns prefix with a null namespace writes a namespace declaration
				// for xsi, not an ordinary attribute.
				writer.WriteAttributeString("xmlns", "xsi", null, "http://www.w3.org/2001/XMLSchema-instance");
				
				// Written with a local name only, so the element is not placed in n1's namespace.
				writer.WriteStartElement("IndividualInfo");
				writer.WriteEndElement();





				writer.WriteEndElement();
				writer.Flush();
				writer.Close();

				// Launching happens only after Close, so the file is complete on disk when it
				// opens.
				if(Prueva)
				{
					automlib.lasador_de_programas anq=new automlib.lasador_de_programas(achivoaguardar);
					anq.Launch();

				}
				return true;
			}
			catch(Exception y)
			{
				// An exception raised anywhere in the try block ends here, with the message passed
				// to trampa and a false result.
				c.trampa(1,y.Message);
				return false;
			}
			

		}
        /// <summary>
        /// Same sequence as Guarda_FormaCorpxlm, except that the root element is PR482_2011 in the
        /// same namespace.
        /// </summary>
        public bool Guarda_FormaSociedxlm(string achivoaguardar, string clienteid, string[] heding, string Ano)
        {
            try
            {
                automlib.Efiledataextra ef = new automlib.Efiledataextra();
                automlib.Efiledataextra ef2 = new automlib.Efiledataextra(Servidor, clienteid);
                string[] Dataefiles = new string[200];
                int llleg;
                for (llleg = 0; llleg < Dataefiles.Length; llleg++)
                {
                    Dataefiles[llleg] = "";
                    Dataefiles[llleg].Trim();
                }

                string[] dataClient = c.BinRecordLectorI(clienteid + FLargaN, Servidor);
                if (dataClient == null)
                { dataClient = Dataefiles; }

                string[] dataSetupd = c.BinRecordLectorI(SetupyConfig, "");
                if (dataSetupd == null)
                { dataSetupd = Dataefiles; }


                XmlWriterSettings xws = new XmlWriterSettings();
                xws.Indent = true;
                xws.OmitXmlDeclaration = false;
                xws.ConformanceLevel = ConformanceLevel.Document;
                xws.NewLineOnAttributes = true;
                xws.Encoding = System.Text.Encoding.UTF8;

                XmlWriter writer = XmlWriter.Create(achivoaguardar, xws);
                writer.WriteStartElement("n1", "PR482_2011", "http://Hac.ETie.Tax.schemas2011.LongForm");

                writer.WriteAttributeString("SoftwareId",TSoftwareIdm);
                writer.WriteAttributeString("SoftwareVersion", TSoftwareVersion);//Version del programa software
                writer.WriteAttributeString("DocumentId",TFormVersion); 

                writer.WriteAttributeString("FreeTaxForm",Verciongratis);

                writer.WriteAttributeString("xmlns", "xsi", null, "http://www.w3.org/2001/XMLSchema-instance");

                writer.WriteStartElement("IndividualInfo");
                writer.WriteEndElement();





                writer.WriteEndElement();
                writer.Flush();
                writer.Close();

                if (Prueva)
                {
                    automlib.lasador_de_programas anq = new automlib.lasador_de_programas(achivoaguardar);
                    anq.Launch();

                }
                return true;
            }
            catch (Exception y)
            {
                c.trampa(1, y.Message);
                return false;
            }


        }
        /// <summary>
        /// Produces the same document as Guarda_FormaSociedxlm: identical root name, namespace,
        /// attributes and empty IndividualInfo child.
        /// </summary>
        public bool Guarda_FormaSocieInfdxlm(string achivoaguardar, string clienteid, string[] heding, string Ano)
        {
            try
            {
                automlib.Efiledataextra ef = new automlib.Efiledataextra();
                 automlib.Efiledataextra ef2 = new automlib.Efiledataextra(Servidor, clienteid);
                string[] Dataefiles = new string[200];
                int llleg;
                for (llleg = 0; llleg < Dataefiles.Length; llleg++)
                {
                    Dataefiles[llleg] = "";
                    Dataefiles[llleg].Trim();
                }

                string[] dataClient = c.BinRecordLectorI(clienteid + FLargaN, Servidor);
                if (dataClient == null)
                { dataClient = Dataefiles; }

                string[] dataSetupd = c.BinRecordLectorI(SetupyConfig, "");
                if (dataSetupd == null)
                { dataSetupd = Dataefiles; }


                XmlWriterSettings xws = new XmlWriterSettings();
                xws.Indent = true;
                xws.OmitXmlDeclaration = false;
                xws.ConformanceLevel = ConformanceLevel.Document;
                xws.NewLineOnAttributes = true;
                xws.Encoding = System.Text.Encoding.UTF8;

                XmlWriter writer = XmlWriter.Create(achivoaguardar, xws);
                writer.WriteStartElement("n1", "PR482_2011", "http://Hac.ETie.Tax.schemas2011.LongForm");

                writer.WriteAttributeString("SoftwareId", TSoftwareIdm);
                writer.WriteAttributeString("SoftwareVersion", TSoftwareVersion);//Version del programa software
                writer.WriteAttributeString("DocumentId", TFormVersion);

                writer.WriteAttributeString("FreeTaxForm",Verciongratis);

                writer.WriteAttributeString("xmlns", "xsi", null, "http://www.w3.org/2001/XMLSchema-instance");

                writer.WriteStartElement("IndividualInfo");
                writer.WriteEndElement();





                writer.WriteEndElement();
                writer.Flush();
                writer.Close();

                if (Prueva)
                {
                    automlib.lasador_de_programas anq = new automlib.lasador_de_programas(achivoaguardar);
                    anq.Launch();

                }
                return true;
            }
            catch (Exception y)
            {
                // Same error path as the other writers: trampa receives 1 and the message, and the
                // caller sees false.
                c.trampa(1, y.Message);
                return false;
            }


        }

	}
}
