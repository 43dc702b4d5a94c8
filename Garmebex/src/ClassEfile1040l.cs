/*
 * Writes a SOAP envelope skeleton to the given file: an Envelope that holds a Header, which holds
 * an empty TransmissionHeader element. It reports success as a bool.
 */
using System;
using System.Xml;

namespace Garmebex
{
	public class ClassEfile1040l
	{
		public ClassEfile1040l()
		{}

		private int  tipoplanilla;        
		public int TipoPlanilla
		{
			get
			{return tipoplanilla;}
			set
			{tipoplanilla= value;}
		}
		
		private  string servr="";        
        public string Servidor
		{
			get
			{return servr;}
			set
			{servr= value;}
		}
		private automlib.Classfechas1 fc=new automlib.Classfechas1();
		private automlib.Cautom c=new automlib.Cautom();

		public bool Guarda_1040(string achivoaguardar,string[] data,string[] CompanyData,int planilla,string[] data2)
		{
			try
			{
            
				XmlWriterSettings xws = new XmlWriterSettings();
				xws.Indent = true;
				xws.IndentChars = "\t";
				// Fragment conformance means no XML declaration is written, so the file starts
				// directly at the Envelope element.
				xws.ConformanceLevel = ConformanceLevel.Fragment;
				xws.NewLineChars = "\n";
				xws.NewLineOnAttributes = true;
				XmlWriter writer = XmlWriter.Create(achivoaguardar, xws);
				writer.WriteStartElement("SOAP", "Envelope", "http://schemas.xmlsoap.org/soap/envelope/");
				writer.WriteAttributeString("xmlns", "xsi", null, "http://www.w3.org/2001/XMLSchema-instance");

				// With a null namespace, the writer resolves the SOAP prefix from the declaration
				// already written on Envelope; the efile prefix has none, so it is bound here.
				writer.WriteStartElement("SOAP", "Header", null);
				writer.WriteStartElement("efile", "TransmissionHeader", "http://www.irs.gov/efile");

				writer.WriteEndElement();
				writer.WriteEndElement();

				writer.WriteEndElement();

				writer.Flush();
				writer.Close();
				return true;
			}
			catch(Exception r)
			{
				// Any failure is handed to trampa with only its message, and the caller sees
				// false.
				c.trampa(r.Message);
				return false;
			}
		}


	}
}
