/*
 * Checks an XML file against an XSD schema and collects the schema warnings and errors as text for
 * the caller to read. Each validarXlm* method builds XmlReaderSettings holding the schema at
 * urchema and hooks a handler that appends to a static message list. It then reads the whole
 * document, because validation events fire during Read. validarXlm fills ErrorMessage; the other
 * three share a second list and a handler that also counts events, fill ErrorMessage1, and stop
 * after 14 events. Each call clears its list first.
 */
using System;
using System.Xml;
using System.Windows.Forms;
namespace Garmebex
{

	public class Classxlvalidator
	{
	/// <summary>
	/// These lists are static, so all instances share them, and a call on one instance clears and
	/// refills the list another may be reading. Each entry is "WARNING: " or "ERROR: " plus the
	/// message.
	/// </summary>
	private static string listaqerrores = "";
	private static string listaqerrores1 = "";
	private int tipoplanilla = 0;
	private bool lla18pru = false;
	/// <summary>
	/// Only ValidationHandler increments this and nothing resets it, so it keeps growing across
	/// documents for the life of the object.
	/// </summary>
	private int ErrorsCount = 0;
	/// <summary>
	/// Counts events seen by BooksSettings_ValidationEventHandler. The Conducto, Sinlucro and
	/// Indust methods zero it first, and 14 or more stops their reading.
	/// </summary>
	private int erorcount = 0;
	private string servr = "";
	private string mmm = "";
	private automlib.Classfechas1 fc = new automlib.Classfechas1();
	private automlib.Cautom c = new automlib.Cautom();
	private string mmm1 = "Yes";
	private string softwareidm = "";
	private string formversion = "";
	private string softwareversion = "";
	public string ErrorMessage = "";
	public string ErrorMessage1 = "";
	public Classxlvalidator()
	{
	}
	public int TipoPlanilla
	{
		get
		{
			return tipoplanilla;
		}
		set
		{
			tipoplanilla = value;
		}
	}

	public string Servidor
	{
		get
		{
			return servr;
		}
		set
		{
			servr = value;
		}
	}

	public string CantidadaReintNeto
	{
		get
		{
			return mmm;
		}
		set
		{
			mmm = value;
		}
	}

	public string Verciongratis
	{
		get
		{
			return mmm1;
		}
		set
		{
			mmm1 = value;
		}
	}

	public string TSoftwareIdm
	{
		get
		{
			return softwareidm;
		}
		set
		{
			softwareidm = value;
		}
	}

	public string TFormVersion
	{
		get
		{
			return formversion;
		}
		set
		{
			formversion = value;
		}
	}

	public string TSoftwareVersion
	{
		get
		{
			return softwareversion;
		}
		set
		{
			softwareversion = value;
		}
	}

	public bool Prueva
	{
		get
		{
			return lla18pru;
		}
		set
		{
			lla18pru = value;
		}
	}

	/// <summary>
	/// Counts the event, appends its message and the running count to ErrorMessage, then shows all
	/// the text gathered so far in a message box.
	/// </summary>
	public void ValidationHandler(object sender, System.Xml.Schema.ValidationEventArgs args)
	{
		ErrorsCount++;
		ErrorMessage = ErrorMessage + args.Message + " Cantidad erores" + ErrorsCount + "\r\n";
		MessageBox.Show(ErrorMessage);
	}

    public void validarXlm(string strXMLDoc, string urchema)
	{
		try
		{
			ErrorMessage = "";
			listaqerrores = "";
			XmlReaderSettings settings = new XmlReaderSettings();
			// Loads the XSD file at urchema under the given namespace. A schema that cannot be
			// loaded makes Add throw, and the call ends in the catch below.
			settings.Schemas.Add("http://suri.hacienda.pr.gov.CITPRM2023.schema", urchema);
			System.Xml.Schema.XmlSchema schema = new System.Xml.Schema.XmlSchema();
			schema.TargetNamespace = "PR4802_2022";
			schema.SourceUri = urchema;
			settings.Schemas.Add(schema);
			settings.ValidationFlags = System.Xml.Schema.XmlSchemaValidationFlags.ReportValidationWarnings;
			settings.ValidationType = ValidationType.Schema;
			// Because a handler is attached, validation problems arrive as events rather than
			// exceptions, so reading goes on to the end of the document.
			settings.ValidationEventHandler += new System.Xml.Schema.ValidationEventHandler(booksSettingsValidationEventHandler);
			using (XmlReader objReader = XmlReader.Create(strXMLDoc, settings))
			{
				while (objReader.Read())
				{
					// Events are raised inside Read, so the list is current here. The whole list is
					// taken after every Read, so a message recorded early appears once, not once for each
					// later node.
					ErrorMessage = listaqerrores;
				}
			}
		}
		catch (Exception e)
		{
			// Malformed XML still makes Read throw XmlException. ErrorMessage then holds only what
			// was copied up to the last successful Read.
			Console.WriteLine("XML validation failed.\r\nError Message: " + e.Message);
			MessageBox.Show("XML validation failed.\r\nError Message: " + e.Message);
		}
	}

	public bool validarXlmConducto(string strXMLDoc, string urchema)
	{
			bool funretval = false;
		// The count is reset before anything else, so the count and the true/false result cover
		// this document only.
		erorcount = 0;
		try
		{
						funretval = true;
			ErrorMessage1 = "";
			listaqerrores1 = "";
			XmlReaderSettings settings = new XmlReaderSettings();
			settings.Schemas.Add("http://suri.hacienda.pr.gov.CITECPRM2023.schema", urchema);
			System.Xml.Schema.XmlSchema schema = new System.Xml.Schema.XmlSchema();
			schema.TargetNamespace = "PR480.2_2023";
			schema.SourceUri = urchema;
			settings.Schemas.Add(schema);
			settings.ValidationFlags = System.Xml.Schema.XmlSchemaValidationFlags.ReportValidationWarnings;
			settings.ValidationType = ValidationType.Schema;
			settings.ValidationEventHandler += new System.Xml.Schema.ValidationEventHandler(BooksSettings_ValidationEventHandler);
			using (XmlReader objReader = XmlReader.Create(strXMLDoc, settings))
			{
				int cant = 0;
				while (objReader.Read())
				{
					ErrorMessage1 = listaqerrores1;
					cant++;
					// Stops after the Read that brings the count to 14 or more. ErrorMessage1 was
					// copied just before, so it includes that Read's messages. Warnings count
					// toward the limit as well as errors.
					if (erorcount >= 14)
					{
						break;
					}
				}
				// Any warning or error makes the result false; a single warning is enough.
				if (erorcount == 0)
				{
						funretval = true;
				}
				else
				{
						funretval = false;
				}
				return funretval;
			}
		}
		catch (XmlException e)
		{
			// Malformed XML is reported here and returns false, whatever erorcount holds.
			MessageBox.Show("XML validation failed.\r\nError Message: " + e.Message);
				return false;
		}
		catch (Exception e)
		{
			Console.WriteLine("XML validation failed.\r\nError Message: " + e.Message);
			MessageBox.Show("XML validation failed.\r\nError Message: " + e.Message);
				return false;
		}
	}

	private void BooksSettings_ValidationEventHandler(object sender, System.Xml.Schema.ValidationEventArgs e)
	{
		erorcount++;

		if (e.Severity == System.Xml.Schema.XmlSeverityType.Warning)
		{

			listaqerrores1 = listaqerrores1 + "WARNING: " + e.Message;
		}
		else
		{
			if (e.Severity == System.Xml.Schema.XmlSeverityType.Error)
			{

				// Error entries carry the line number in the XML file and a newline. Warnings get
				// neither, so the next entry follows on the same line.
				listaqerrores1 = listaqerrores1 + "ERROR: " + e.Message + " " + e.Exception.LineNumber + "\n";
			}
		}
	}
		private static void booksSettingsValidationEventHandler(object sender, System.Xml.Schema.ValidationEventArgs e)
		{
			if (e.Severity == System.Xml.Schema.XmlSeverityType.Warning)
			{

				listaqerrores = listaqerrores + "WARNING: " + e.Message;
			}
			else
			{
				if (e.Severity == System.Xml.Schema.XmlSeverityType.Error)
				{

					listaqerrores = listaqerrores + "ERROR: " + e.Message + " " + e.Exception.LineNumber + "\n";
				}
			}
		}

		/// <summary>
		/// Runs the same reading loop as validarXlmConducto with another schema namespace, but
		/// returns nothing, so the caller judges the result from ErrorMessage1.
		/// </summary>
		public void validarXlmSinlucro(string strXMLDoc, string urchema)
	{
		try
		{
			erorcount = 0;
			ErrorMessage1 = "";
			listaqerrores1 = "";
			XmlReaderSettings settings = new XmlReaderSettings();
			settings.Schemas.Add("http://suri.hacienda.pr.gov.CITNPPRM2022.schema", urchema);
			System.Xml.Schema.XmlSchema schema = new System.Xml.Schema.XmlSchema();
			schema.TargetNamespace = "PR4807_2022";
			schema.SourceUri = urchema;
			settings.Schemas.Add(schema);
			settings.ValidationFlags = System.Xml.Schema.XmlSchemaValidationFlags.ReportValidationWarnings;
			settings.ValidationType = ValidationType.Schema;
			settings.ValidationEventHandler += new System.Xml.Schema.ValidationEventHandler(BooksSettings_ValidationEventHandler);
			using (XmlReader objReader = XmlReader.Create(strXMLDoc, settings))
			{
				int cant = 0;
				while (objReader.Read())
				{
					ErrorMessage1 = listaqerrores1;
					cant++;
					if (erorcount >= 14)
					{
						break;
					}
				}
			}
		}
		catch (XmlException e)
		{
			MessageBox.Show("XML validation failed.\r\nError Message: " + e.Message);
		}
		catch (Exception e)
		{
			Console.WriteLine("XML validation failed.\r\nError Message: " + e.Message);
			MessageBox.Show("XML validation failed.\r\nError Message: " + e.Message);
		}
	}

		public bool validarXlmIndust(string strXMLDoc, string urchema)
	{
			bool funretval = false;
		erorcount = 0;
		try
		{
						funretval = true;
			ErrorMessage1 = "";
			listaqerrores1 = "";
			XmlReaderSettings settings = new XmlReaderSettings();
			settings.Schemas.Add("http://suri.hacienda.pr.gov.CITINPRM2023.schema", urchema);
			System.Xml.Schema.XmlSchema schema = new System.Xml.Schema.XmlSchema();
			schema.TargetNamespace = "PR4803_2023";
			schema.SourceUri = urchema;
			settings.Schemas.Add(schema);
			settings.ValidationFlags = System.Xml.Schema.XmlSchemaValidationFlags.ReportValidationWarnings;
			settings.ValidationType = ValidationType.Schema;
			settings.ValidationEventHandler += new System.Xml.Schema.ValidationEventHandler(BooksSettings_ValidationEventHandler);
			using (XmlReader objReader = XmlReader.Create(strXMLDoc, settings))
			{
				int x = 0;
				while (objReader.Read())
				{
					// Takes the list only when the count changed since the previous Read. The list is
					// cumulative, so events at reads 2 and 5 with messages A and B leave ErrorMessage1
					// as "AB", each message once.
					if (x != erorcount)
					{
						ErrorMessage1 = listaqerrores1;
					}
					x = erorcount;
					// Uses the same 14-event limit as validarXlmConducto; the messages from the
					// Read that reaches the limit have already been copied by the check above.
					if (erorcount >= 14)
					{
						break;
					}
				}
				if (erorcount == 0)
				{
						funretval = true;
				}
				else
				{
						funretval = false;
				}
				return funretval;
			}
		}
		catch (XmlException e)
		{
			MessageBox.Show("XML validation failed.\r\nError Message: " + e.Message);
				return false;
		}
		catch (Exception e)
		{
			Console.WriteLine("XML validation failed.\r\nError Message: " + e.Message);
			MessageBox.Show("XML validation failed.\r\nError Message: " + e.Message);
				return false;
		}
	}

	}

}
