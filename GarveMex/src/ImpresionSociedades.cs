/*
 * Lets a preparer tick return pages and schedules, then reads each ticked form's saved records for
 * the client in Clientid from Servidor and passes them to PDF generators whose output is opened
 * with AcroRd32.exe. PReselectFormas ticks every box whose saved file already exists; it runs at
 * load when EfileConfirmado is 21, or whenever AUTO SELECT is ticked. button8_Click works through
 * fixed stages in order: optional export folder, the shared intro record, the 480.6 SE return, the
 * return pages batched into one Classpdfcorpo call, the B3 and R batch, and finally the detail
 * lists. Blank-form mode swaps every record for a 270-entry array of four-space strings.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using automlib;

namespace GarveMex
{
  public partial class ImpresionSociedades : Form
   {
     Cautom c = new Cautom();

     Clasedata dt = new Clasedata(); 

       /// <summary>
       /// Backs datasalidasyactivado; this form only copies the flag onto each generator before it
       /// runs, next to Vercionestudiantyl held in valff below.
       /// </summary>
       bool valbool    = false;    
       bool valff      = false;
  

          /// <summary>
          /// valbool80 backs EfileConfirmado, which chooses the preselection branch; 0 and 21 are
          /// the only values PReselectFormas acts on.
          /// </summary>
          string planillaaimprimirse="";    int valbool80 = 0;

          string valbool81= ""; string valbool82= "";

          string nombre="";

         string clien = "";

        public bool    datasalidasyactivado { get { return valbool ; } set { valbool = value;} }

        public bool Vercionestudiantyl { get {return valff;} set {valff = value;}}

  public int EfileConfirmado { get { return valbool80; } set { valbool80 = value; } }

  public string Eileconfirmacionnum  { get { return valbool81; } set { valbool81 = value; } }
  public string EFFechaHoradeRadicacion { get { return valbool82; } set { valbool82 = value; } }

 public string  Clientid { get {return clien;} set { clien= value;}}

 /// <summary>
 /// Inside the checkBox76 loop of button8_Click this holds the detail file name read on each pass,
 /// so after a click it keeps the last non-null name of that list.
 /// </summary>
 public string nombrearchivoaguardar = "";
 
  /// <summary>
  /// dataspublica holds the records of one detail file at a time and is overwritten on every pass
  /// of that loop.
  /// </summary>
  string[]    dataspublica; string  temporal = ""; string servr   = "";
 public string Servidor { get { return servr;} set { servr = value;}}
    

       int tipoprog = 0;
       public int syesIndi_1_siesCorp_2_otra_3 { get { return tipoprog; } set { tipoprog = value; } }

        /// <summary>
        /// Defaults to 2, the only value for which button8_Click reads the intro record into data3;
        /// it is also handed to the detail-list generator.
        /// </summary>
        int tipoplanilla = 2;

      public int TipoPlanilla { get { return tipoplanilla; } set { tipoplanilla = value; } }

      int vall = 0; 
     string ano = "";
    public  int TipodeEstadoSituacion{get{ return vall;}set{vall =value;}} 

    public string Ano { get { return ano; } set { ano = value; } }

        bool valboojl80 = false;
        public bool Verciongratis { get { return valboojl80; } set { valboojl80 = value; } }
    
        string sessrvr = "";
        public string Topesegurososial { get { return sessrvr; } set { sessrvr = value; } }

        /// <summary>
        /// Ends in a backslash once set, and is only used while aDirectorio is true.
        /// </summary>
        string adondevaElPDF = "";
        
        /// <summary>
        /// Set to true only when a folder is picked and never cleared in this class, so once a
        /// folder is chosen every later click on the same form instance also writes there, even
        /// with SAVE / DIRECTORIO unticked.
        /// </summary>
        bool aDirectorio= false;
        
       /// <summary>
       /// Passed as the language argument to every generator; button8_Click sets it to 0 when the
       /// box labeled ESPAÑOL is ticked.
       /// </summary>
       int lenguaje = 0;


       
        /// <summary>
        /// InitializeComponent must run before any handler, because every method below reads the
        /// designer-created checkboxes.
        /// </summary>
        public ImpresionSociedades()
        {
            InitializeComponent();
        }



        /// <summary>
        /// With EfileConfirmado 0 this returns early, and PReselectFormas acts only on 0 or 21, so
        /// at load only the value 21 causes any preselection; with 0 the boxes get ticked only
        /// through AUTO SELECT.
        /// </summary>
        private void ImpresionSociedades_Load(object sender, EventArgs e)
         {
          if (EfileConfirmado == 0)
            { return; }
          
  
 	   PReselectFormas();
 		
 	   }


/// <summary>
/// Each check joins clien with a dt member and asks c.chekeaexitefile about it on Servidor; a true
/// result ticks the matching box and nothing here ever unticks, so boxes the user ticked stay
/// ticked. Setting Checked also works on boxes the designer disables (60, 70, 71), so code is their
/// only way to become ticked. Both branches make the same seventeen checks. Any exception sends its
/// message to c.trampa and skips the remaining checks.
/// </summary>
private void PReselectFormas()
	   {
		   
        try
        {
  	if (EfileConfirmado ==0)
               {
         
            if (c.chekeaexitefile(clien + dt.AnejoFCorp, Servidor)) 
		{ 
		  checkBox60.Checked = true; 
		}


            if (c.chekeaexitefile(clien + dt.informCurp1, Servidor)) 
              {
               checkBox61.Checked = true;
               }
                    
            if (c.chekeaexitefile(clien + dt.informsos3, Servidor)) 
              {
                 checkBox62.Checked = true;
               }
                    
            if (c.chekeaexitefile(clien + dt.informCurp4, Servidor)) 
                 {
                     checkBox63.Checked = true;
                }
                    
           if (c.chekeaexitefile(clien + dt.informCurp, Servidor)) 
                 {
                    checkBox68.Checked = true;
                }

	   if (c.chekeaexitefile(clien + dt.AnejoECorp, Servidor)) 
                 {
                    checkBox69.Checked = true;
                }
	

          if (c.chekeaexitefile(clien + dt.AnejoCCorp, Servidor)) 
                 {
                    checkBox70.Checked = true;
                }

          if (c.chekeaexitefile(clien + dt.AnejoB1Corp, Servidor)) 
                 {
                   checkBox71.Checked = true;
                 }

          if (c.chekeaexitefile(clien + dt.AnejoBp2Corp, Servidor)) 
                     {
                       checkBox72.Checked = true;
                     }

	    if (c.chekeaexitefile(clien + dt.AnejoACorp, Servidor)) 
                 {
                   checkBox73.Checked = true;
                 }

	if (c.chekeaexitefile(clien + dt.AnejoBCorp, Servidor)) 
                 {
                    checkBox74.Checked = true;
                 }


	    if (c.chekeaexitefile(clien + dt.AnejoDCorp, Servidor)) 
       		 {
                    checkBox80.Checked = true;
                 }

	   if (c.chekeaexitefile(clien + dt.AnejoD2Corp, Servidor)) 
                 {
                     checkBox81.Checked = true;
                 }



	   if (c.chekeaexitefile(clien + dt.AnejoR, Servidor)) 
                 {
                    checkBox82.Checked = true;
                 }

        if (c.chekeaexitefile(clien + dt.AnejoSCorp, Servidor)) 
                 {
                 checkBox83.Checked = true;
                 }

	if (c.chekeaexitefile(clien + dt.AnejoTCorp, Servidor)) 
                 {
                    checkBox84.Checked = true;
                 }

	if (c.chekeaexitefile(clien + dt.AnejoFCorp, Servidor)) 
                 {
                     checkBox85.Checked = true;
                 }


  }
else if(EfileConfirmado == 21)
{

// For 21 the detail-list option cannot be ticked by the user, and nothing in this class enables it
// again.
checkBox76.Enabled=false;

		 if (c.chekeaexitefile(clien + dt.AnejoFCorp, Servidor))
                         { checkBox60.Checked = true; }
		
		if (c.chekeaexitefile(clien + dt.informCurp1, Servidor))
                         { checkBox61.Checked = true; }
		
		 if (c.chekeaexitefile(clien + dt.informsos3, Servidor))
                         { checkBox62.Checked = true; }
		
		if (c.chekeaexitefile(clien + dt.informCurp4, Servidor))
                         { checkBox63.Checked = true; }
		
		if (c.chekeaexitefile(clien + dt.informCurp, Servidor))
                         { checkBox68.Checked = true; }

		if (c.chekeaexitefile(clien + dt.AnejoECorp, Servidor))
                         { checkBox69.Checked = true; }
		
		if (c.chekeaexitefile(clien + dt.AnejoCCorp, Servidor))
                         { checkBox70.Checked = true; }
		
		if (c.chekeaexitefile(clien + dt.AnejoB1Corp, Servidor))
                         { checkBox71.Checked = true; }
		
		if (c.chekeaexitefile(clien + dt.AnejoBp2Corp, Servidor))
                         { checkBox72.Checked = true; }
		
		if (c.chekeaexitefile(clien + dt.AnejoACorp, Servidor))
                         { checkBox73.Checked = true; }
		
		if (c.chekeaexitefile(clien + dt.AnejoBCorp, Servidor))
                         { checkBox74.Checked = true; }
		
		if (c.chekeaexitefile(clien + dt.AnejoDCorp, Servidor))
                         { checkBox80.Checked = true; }

		if (c.chekeaexitefile(clien + dt.AnejoD2Corp, Servidor))
                         { checkBox81.Checked = true; }
		
		if (c.chekeaexitefile(clien + dt.AnejoR, Servidor))
                         { checkBox82.Checked = true; }
		
		if (c.chekeaexitefile(clien + dt.AnejoSCorp, Servidor))
                         { checkBox83.Checked = true; }
		
		if (c.chekeaexitefile(clien + dt.AnejoTCorp, Servidor))
                         { checkBox84.Checked = true; }
		
		if (c.chekeaexitefile(clien + dt.AnejoFCorp, Servidor))
                         { checkBox85.Checked = true; }




}
	     }
        catch(Exception ereee) { c.trampa(1, ereee.Message); }
	 }




     

    

        /// <summary>
        /// Produces every ticked output in one click. Each stage unticks its boxes as soon as their
        /// records are read, so a second click only produces what is ticked again. A generator
        /// returning false shows a message, but the later stages still run.
        /// </summary>
        private void button8_Click(object sender, EventArgs e)
        {
 
          
           try
             {

       	      // DoEvents lets pending window messages run before the long work starts; efvr is
       	      // shown as a child of the same MDI parent and efvr.parar() is called after the last
       	      // stage.
       	      System.Windows.Forms.Application.DoEvents();
	      automlib.FormFavorEsperer efvr = new FormFavorEsperer();
	      efvr.MdiParent = this.MdiParent;
          	            	    
	      efvr.Show();



            // The ShowDialog result is not checked; an empty SelectedPath is what keeps the
            // default output folders. A chosen folder gets a trailing backslash, so a path P
            // becomes P\.
            if(checkBox113.Checked)
              {

             folderBrowserDialog1.Description = "Favor de escoger le Folder para exportar los PDF's";

	     folderBrowserDialog1.ShowDialog(this);
             if( folderBrowserDialog1.SelectedPath != "") 
                {

      
                  aDirectorio = true;
		  adondevaElPDF = folderBrowserDialog1.SelectedPath;   
                  adondevaElPDF +=  @"\";


                }
                 

              }


            // The box labeled ESPAÑOL is hidden by the designer; when ticked it forces lenguaje to
            // 0 and clears the hidden INGLES box.
            if(checkBox24.Checked)
              {
                lenguaje = 0;
                checkBox58.Checked = false; 
              }
 	   
	     c.encripta = false;
               // data3 starts as twenty null entries. It is replaced by the intro record only when
               // TipoPlanilla is 2; otherwise it stays twenty nulls, and the null check below does
               // not catch that because the array itself is not null.
               string[]data3 = new string[20];
            if (TipoPlanilla == 2)
             {
               data3 = c.BinRecordLector(clien + dt.Intro, Servidor);  
             }

              c.encripta = false;

              // datass is the blank record: 270 entries of four spaces each, used for blank-form
              // mode (checkBox59) and whenever a read returns null.
              string[] datass = new string[270];
              for (int ji = 0; ji <  datass.Length; ji++)
                  {
                    datass[ji] = "    ";
                  }


              // Blank-form mode overrides the intro record that was just read; the null check then
              // covers a null read when blank mode is off.
              if (checkBox59.Checked)
                    {
                      data3 = datass;
                    }

                if (data3 == null)
                    {
           
                      data3 = datass;
                    }

	  
		   
            // epdfcorpo collects the records of every ticked page and schedule below, and each
            // block sets its own CKBO flag, so one FomaCorpPagina1 call produces them all
            // together; the same object is reused later for the B3 and R batch.
            Classpdfcorpo epdfcorpo = new Classpdfcorpo();
            epdfcorpo.Clientid =Clientid;

            epdfcorpo.Servidor = Servidor;

	    string[] datass3 = new string[100];
            
             Boolean blenmaquina80 = false;

            // The 480.6 SE informative return is produced on its own with Clasxtras, before the
            // main batch, into c.DirecionDataI unless a folder was picked.
            if (checkBox1.Checked)

              {

                
                Clasxtras extrasepdf = new Clasxtras();
                datass3 = c.BinRecordLector(clien + dt.forma4806se, Servidor);
                
                 // datass3 = datass makes both names point to one array, so writing dt.DSP into
                 // element 0 also changes datass itself, and data3 when data3 was set to datass
                 // above; every later stage that uses datass starts with that first entry.
                 if (checkBox59.Checked)
                 {
                     datass3 = datass;
                     datass3[0] = dt.DSP;
                 }

                 if (datass3 == null)
                 {
                     datass3 = datass;
                     datass3[0] = dt.DSP;
                 }

                 extrasepdf.datasalidasyactivado = datasalidasyactivado;
                 extrasepdf.Vercionestudiantyl = Vercionestudiantyl;
            
                 checkBox1.Checked = false;
                 string hag80 = "";
                 
		 extrasepdf.Direcion_Generar_pdf = c.DirecionDataI;
		 if(aDirectorio) {  extrasepdf.Direcion_Generar_pdf = adondevaElPDF; }
		 // On success AcroRd32.exe receives the PDF path alone when PREVIEW (radioButton1) is
		 // chosen, or " /p " followed by the path when PRINT is chosen; on failure the message
		 // suggests the PDF is still open in the reader.
		 if (extrasepdf.forma406se(datass3, data3, lenguaje))
                  {
                    String strCmdText;
                     strCmdText = "AcroRd32.exe";

                     if (radioButton1.Checked)
                     {
                               hag80 = extrasepdf.pdf_generado;
                     }
                    else
                     {       
                              hag80 = " " + @"/p " + extrasepdf.pdf_generado;
                                        
                     }


                    automlib.lasador_de_programas ejecutador = new automlib.lasador_de_programas(strCmdText, hag80, true);
                    ejecutador.Launch();
               
                  }
                 else
                  {
                    MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + extrasepdf.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                  }


               

              }

            // Every block below follows one pattern: untick, read the record named by clien plus a
            // dt member, set blenmaquina80 so the batch runs, set the page flag, then replace the
            // record with datass in blank-form mode or after a null read.
            if (checkBox68.Checked)
              {
                
                checkBox68.Checked = false;
                blenmaquina80 = true;
                epdfcorpo.CKBOSor = true;

                epdfcorpo.DataS = c.BinRecordLector(clien + dt.informCurp, Servidor);
                

	           if (checkBox59.Checked)
                    {
                      epdfcorpo.DataS = datass;
                    }

                if (epdfcorpo.DataS == null)
                    {
           
                      epdfcorpo.DataS = datass;
                    }

                
              }



	     if (checkBox61.Checked)
                        {
                          checkBox61.Checked = false;
                          epdfcorpo.DataCorpPag2 = c.BinRecordLector(clien + dt.informCurp1, Servidor);
		               blenmaquina80 = true;
                          epdfcorpo.CKBOSor2 = true;

			  if (checkBox59.Checked)
                           {
                              epdfcorpo.DataCorpPag2 = datass;
                            }

                         if (epdfcorpo.DataCorpPag2 == null)
                           {
           
                             epdfcorpo.DataCorpPag2 = datass;
                           }


                         




                        }



	     // Page 3 reads two records, DataS32 and datas32, and both are replaced together, but only
	     // for blank forms; each is replaced by the blank record alone when it is missing.
	     if (checkBox62.Checked)
                        {
                         checkBox62.Checked = false;

		         epdfcorpo.DataS32 = c.BinRecordLector(clien + dt.informsos3, Servidor);
                         epdfcorpo.datas32 = c.BinRecordLector(clien + dt.informsos3b, Servidor);
                
                          blenmaquina80 = true;
                         epdfcorpo.CKBOS3 = true;

			 if (checkBox59.Checked)
                           {
                              epdfcorpo.DataS32 = datass;
			   epdfcorpo.datas32 = datass;
                            }

                         if (epdfcorpo.DataS32 == null)
                           {

                              epdfcorpo.DataS32 = datass;

                           }

                         if (epdfcorpo.datas32 == null)
                           {
			   epdfcorpo.datas32 = datass;
                           }


                        }



	      if (checkBox63.Checked)

			{
        
                          checkBox63.Checked = false;
                          epdfcorpo.DataS4 = c.BinRecordLector(clien + dt.informCurp4, Servidor);
		     blenmaquina80 = true;
                  epdfcorpo.CKBOS4 = true;

			 if (checkBox59.Checked)
                           {
                              epdfcorpo.DataS4 = datass;
                            }

                         if (epdfcorpo.DataS4 == null)
                           {
           
                              epdfcorpo.DataS4 = datass;
                           }


                          
                        }

            if (checkBox73.Checked)
              {

                checkBox73.Checked = false;
                epdfcorpo.DataA = c.BinRecordLector(clien + dt.AnejoACorp, Servidor);
                blenmaquina80 = true;
                epdfcorpo.CKBOA = true;

		if (checkBox59.Checked)
                    {
                      epdfcorpo.DataA = datass;
                    }

                if (epdfcorpo.DataA == null)
                    {
           
                      epdfcorpo.DataA = datass;
                    }


              }


         // Anejo B also reads two records, and each is tested for null on its own, so one can hold
         // saved data while the other is blank.
         if (checkBox74.Checked)
              {
                
                checkBox74.Checked = false;
                epdfcorpo.DataB = c.BinRecordLector(clien + dt.AnejoBCorp, Servidor);
		epdfcorpo.DataBcb = c.BinRecordLector(clien + dt.AnejoBCorpcb, Servidor);
  
                blenmaquina80 = true;
                epdfcorpo.CKBOB = true;


		if (checkBox59.Checked)
                    {
                      epdfcorpo.DataB = datass;
                    }


		if (checkBox59.Checked)
                    {
                      epdfcorpo.DataBcb = datass;
                    }


                if (epdfcorpo.DataB == null)
                    {
           
                      epdfcorpo.DataB = datass;
                    }

		
                if (epdfcorpo.DataBcb == null)
                    {
           
                      epdfcorpo.DataBcb = datass;
                    }


              }

             if (checkBox72.Checked)
              {
                  
                checkBox72.Checked = false;
                epdfcorpo.DataBp2 = c.BinRecordLector(clien + dt.AnejoBp2Corp, Servidor);
                blenmaquina80 = true;
                epdfcorpo.CKBOBP2 = true;

		if (checkBox59.Checked)
                    {
                      epdfcorpo.DataBp2 = datass;
                    }

                if (epdfcorpo.DataBp2 == null)
                    {
           
                      epdfcorpo.DataBp2 = datass;
                    }



              }

               if (checkBox71.Checked)
              {
               
                    checkBox71.Checked = false;
                    epdfcorpo.DataB1 = c.BinRecordLector(clien + dt.AnejoB1Corp, Servidor);
                    blenmaquina80 = true;
                    epdfcorpo.CKBOB1 = true;

			if (checkBox59.Checked)
                    {
                      epdfcorpo.DataB1 = datass;
                    }

                if (epdfcorpo.DataB1 == null)
                    {
           
                      epdfcorpo.DataB1 = datass;
                    }



              }


               if (checkBox70.Checked)
              {
               
                    checkBox70.Checked = false;
                    epdfcorpo.DataBC = c.BinRecordLector(clien + dt.AnejoCCorp, Servidor);
                    blenmaquina80 = true;
                    epdfcorpo.CKBOC = true;
			if (checkBox59.Checked)
                    {
                      epdfcorpo.DataBC = datass;
                    }

                if (epdfcorpo.DataBC == null)
                    {
           
                      epdfcorpo.DataBC = datass;
                    }




               
              }

            if (checkBox80.Checked)
              {
                
                checkBox80.Checked = false;
                epdfcorpo.DataBD = c.BinRecordLector(clien + dt.AnejoDCorp, Servidor);
                blenmaquina80 = true;
                epdfcorpo.CKBOD = true;
		if (checkBox59.Checked)
                    {
                      epdfcorpo.DataBD = datass;
                    }

                if (epdfcorpo.DataBD == null)
                    {
           
                      epdfcorpo.DataBD = datass;
                    }



              }

               if (checkBox81.Checked)
              {
                
                checkBox81.Checked = false;
                epdfcorpo.DataBD2 = c.BinRecordLector(clien + dt.AnejoD2Corp, Servidor);
                blenmaquina80 = true;
                epdfcorpo.CKBOD2 = true;
		if (checkBox59.Checked)
                    {
                      epdfcorpo.DataBD2 = datass;
                    }

                if (epdfcorpo.DataBD2 == null)
                    {
           
                      epdfcorpo.DataBD2 = datass;
                    }



              }


                // One test covers both blank mode and a null read; like the informative return and
                // Anejo R, the replacement also gets dt.DSP written into its element 0.
                if (checkBox69.Checked)
			         {
                            checkBox69.Checked = false;
                            epdfcorpo.DataBE = c.BinRecordLector(clien + dt.AnejoECorp, Servidor);
                            blenmaquina80 = true;
                            epdfcorpo.CKBOE = true;
		      if (checkBox59.Checked || epdfcorpo.DataBE == null)
                               {
                                 epdfcorpo.DataBE = datass;
						epdfcorpo.DataBE[0] = dt.DSP;
                               }

                        
                         }

                           // checkBox85 and checkBox46 both read the same record into DataBF and
                           // differ only in the flag they set (CKBOF or CKBOF2); when both are
                           // ticked the second read overwrites the first with the same file.
                           if (checkBox85.Checked)
			         {
                            checkBox85.Checked = false;
                            epdfcorpo.DataBF = c.BinRecordLector(clien + dt.AnejoFCorp, Servidor);
                            blenmaquina80 = true;
                            epdfcorpo.CKBOF = true;
		      if (checkBox59.Checked ) 
                               {
                                 epdfcorpo.DataBF = datass;
                                
                               }

                                if (epdfcorpo.DataBF == null)
                              	 {
			                              epdfcorpo.DataBF = datass;
		 	                         }

                         }





               if (checkBox46.Checked)
			         {
                            checkBox46.Checked = false;
                            epdfcorpo.DataBF = c.BinRecordLector(clien + dt.AnejoFCorp, Servidor);
                            blenmaquina80 = true;
                            epdfcorpo.CKBOF2 = true;
				if (checkBox59.Checked)
                               {
                                 epdfcorpo.DataBF = datass;
                                
                               }

                                if (epdfcorpo.DataBF == null)
                              	 {
			                              epdfcorpo.DataBF = datass;
		 	                         }


                        }

                        
                if (checkBox83.Checked)
			         {
                            checkBox83.Checked = false;
                            epdfcorpo.DataBS = c.BinRecordLector(clien + dt.AnejoSCorp, Servidor);
                            blenmaquina80 = true;
                            epdfcorpo.CKBOS = true;
				if (checkBox59.Checked)
                               {
                                 epdfcorpo.DataBS = datass;
                                
                               }

                                if (epdfcorpo.DataBS == null)
                              	 {
			                              epdfcorpo.DataBS = datass;
		 	                         }


                        }
                          if (checkBox84.Checked)
			         {
                            checkBox84.Checked = false;
                            epdfcorpo.DataBT = c.BinRecordLector(clien + dt.AnejoTCorp, Servidor);
                            blenmaquina80 = true;
                            epdfcorpo.CKBOT = true;
				if (checkBox59.Checked)
                               {
                                 epdfcorpo.DataBT = datass;
                                
                               }

                                if (epdfcorpo.DataBT == null)
                              	 {
			                              epdfcorpo.DataBT = datass;
		 	                         }


                        }


			if (checkBox146.Checked)
			         {
                            checkBox146.Checked = false;
                            epdfcorpo.DataIE = c.BinRecordLector(clien + dt.AnejoIE, Servidor);
                            blenmaquina80 = true;
                            epdfcorpo.CKBOT2 = true;
				if (checkBox59.Checked)
                               {
                                 epdfcorpo.DataIE = datass;
                                
                               }

                                if (epdfcorpo.DataIE == null)
                              	 {
			                              epdfcorpo.DataIE = datass;
		 	                         }


                        }



            // Runs only when at least one block above was ticked. The generator gets the forwarded
            // flags, c.DirecionData as its folder unless one was picked, and data3 with lenguaje
            // as its intro record and language; its pdf_generado then goes to the reader as
            // described for the informative return.
            if (blenmaquina80)
              {

                   epdfcorpo.Vercionestudiantyl = Vercionestudiantyl;

                   epdfcorpo.datasalidasyactivado = datasalidasyactivado;

                  epdfcorpo.Direcion_Generar_pdf = c.DirecionData;
			 string nombrepdf = "";
		  if (aDirectorio) {  epdfcorpo.Direcion_Generar_pdf = adondevaElPDF; }


                  if ( epdfcorpo.FomaCorpPagina1(data3, lenguaje) )
                  {
                 
                       String strCmdText;
                     strCmdText = "AcroRd32.exe";

                     if (radioButton1.Checked)
                     {
                               nombrepdf = epdfcorpo.pdf_generado;
                     }
                    else
                     {       
                              nombrepdf = " " + @"/p " + epdfcorpo.pdf_generado;
                                        
                     }


                    automlib.lasador_de_programas ejecutador = new automlib.lasador_de_programas(strCmdText, nombrepdf, true);
                    ejecutador.Launch();

              
                 }
                    else
                    {
                    MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + epdfcorpo.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }

                }


                // Second batch with its own flag: B3 and R are produced by AnejoRcorp on the same
                // epdfcorpo, so any properties set in the first batch are still on the object
                // here.
                bool blenmaquina80AB = false;

                if (checkBox60.Checked)
                {
                    checkBox60.Checked = false;
                    epdfcorpo.Bdatas3 = c.BinRecordLector(clien + dt.AnejoFCorp, Servidor);
                    blenmaquina80AB = true;
                    epdfcorpo.AnejoB3 = true;


			// basio is set only for B3 in blank mode; a null read gets datass without it.
			if (checkBox59.Checked)
                    {
			  epdfcorpo.basio = true;
                      epdfcorpo.Bdatas3 = datass;
                    }

                if (epdfcorpo.Bdatas3 == null)
                    {
           
                      epdfcorpo.Bdatas3 = datass;
                    }



                }


                // Anejo R sets no CKBO flag; it only marks this batch to run, and its blank
                // replacement gets dt.DSP in element 0.
                if (checkBox82.Checked)
                {
                    checkBox82.Checked = false;
              
                    epdfcorpo.datasR = c.BinRecordLector(clien + dt.AnejoR, Servidor);
                  
                        if (checkBox59.Checked)
                            {
                              epdfcorpo.datasR = datass;
                              epdfcorpo.datasR[0] = dt.DSP;
                            }

                            if (epdfcorpo.datasR == null)
                                {

                              epdfcorpo.datasR = datass;
                              epdfcorpo.datasR[0] = dt.DSP;
                             }

                    blenmaquina80AB = true;
                }


            if (blenmaquina80AB)
              {

		   epdfcorpo.datasalidasyactivado = datasalidasyactivado;
		   epdfcorpo.Vercionestudiantyl = Vercionestudiantyl;
                    string hag = "";
                    string epdq = "";
		    // Direcion_Generar_pdf is changed here only when a folder was picked.
		    　　if (aDirectorio ) {  epdfcorpo.Direcion_Generar_pdf = adondevaElPDF; }
                  if ( epdfcorpo.AnejoRcorp(data3, lenguaje) )
                    {
                   epdq = "AcroRd32.exe";
                   if (radioButton1.Checked)
                   {
                     hag = epdfcorpo.pdf_generado;
                     }
                   else
                    {       hag = " " + @"/p " + epdfcorpo.pdf_generado;  }
                    automlib.lasador_de_programas ejecutador = new automlib.lasador_de_programas(epdq, hag, true);
                    ejecutador.Launch();
                    }
                    else
                    {
            MessageBox.Show("Error = Es posible que el acrobat reader\n tenga el anejo " + epdfcorpo.pdf_generado + " abierto, \n verificar y intentar de nuevo.??");
                    }
                }



           // Joins the records of 33 detail files into one string array, in list order, for
           // Classpdflistasgenericas. Files that read as null add nothing; for example, three
           // records from og.txt and two from l20b.txt give a five-entry bnm with og.txt first.
           if (checkBox76.Checked)
                {
	     System.Collections.ArrayList erer2=new System.Collections.ArrayList();
           	string[]egwwww232={
"og.txt",
"ingrestrib.txt",
"l5ingrestrib.txt",
"l7ingrestrib.txt",
"l8ingrestrib.txt",
"l20b.txt",
"l21b.txt",
"l6b1.txt",
"l3b1.txt",
"lb12.txt",
"lb13.txt",
"ld4.txt",
"ld5.txt",
"ld9.txt",
"ld13.txt",
"ld17.txt",
"lS2d.txt",
"lS6.txt",
"lS29.txt",
"ParteV47Ocorp.txt",
"ParteV47OSorp.txt",
"ParteVIOinform.txt",
"ParteVIIinform.txt",
"ParteXinform.txt",
"ParteX2inform.txt",
"prt1det.txt",
"AnejoLespecialP2.txt",
"AnejoLespecialP3.txt",
"AnejoLespecialP4.txt",
"prt1detc.txt",
"prt1dets.txt",
"ogc.txt",
"ParteIVIGcorp.txt",
null

                           };

	  
             for(int s23=0;s23<egwwww232.Length;s23++)
		{
	  	printDocument1.DefaultPageSettings.Landscape = false;
                // The trailing null entry names no file and reads nothing.
                if ( egwwww232[s23] == null ) { continue; }	
                else
		{ nombrearchivoaguardar = egwwww232[s23]; }
                      
                  
                dataspublica=c.BinRecordLector(clien + nombrearchivoaguardar, Servidor);
             
                 if (dataspublica != null)
                        {
              
                   for (int jk=0 ; jk< dataspublica.Length; jk++)
                         {
                          // Empty records become a single space, so every collected entry is
                          // non-empty.
                          if (dataspublica[jk]== "") { dataspublica[jk] = " "; }
	

                           erer2.Add(dataspublica[jk]);
                         }

                        }
             
                       checkBox76.Checked=false;
				}
	     // TrimToSize followed by CopyTo into an array sized to Count yields exactly the collected
	     // entries, in the order they were added.
	     erer2.TrimToSize();
	     string[] bnm = new string[erer2.Count];
	     erer2.CopyTo(bnm);
		Classpdflistasgenericas epdflistasgenericas=new Classpdflistasgenericas();
		epdflistasgenericas.Direcion_Generar_pdf = adondevaElPDF;
		epdflistasgenericas.Servidor = Servidor;
		epdflistasgenericas.Ano = Ano;
		
		// c.DirecionData is the default folder; a picked folder replaces it on the next line.
		epdflistasgenericas.Direcion_Generar_pdf = c.DirecionData;
	     if (aDirectorio   ) {  epdflistasgenericas.Direcion_Generar_pdf = adondevaElPDF; }
		  epdflistasgenericas.TipoPlanilla = tipoplanilla;
  	           epdflistasgenericas.Vercionestudiantyl = Vercionestudiantyl;
		
		   epdflistasgenericas.datasalidasyactivado = datasalidasyactivado;
		
		 // The third argument is passed as 1. The reader is launched whatever the result is, and
		 // the "pdf abierto" message appears after that launch when Listagenerica returns false.
		 bool bbbsd = epdflistasgenericas.Listagenerica(data3, bnm, 1);  
		  

	                   string hag = "";
                       string evfv = "AcroRd32.exe";
                        if (radioButton1.Checked)   {    hag = epdflistasgenericas.pdf_generado; }
                   else  {  hag = " " + @"/p " + epdflistasgenericas.pdf_generado; }

                    automlib.lasador_de_programas ejecutador = new automlib.lasador_de_programas(evfv, hag, true);
                    ejecutador.Launch();
		if (!bbbsd) { MessageBox.Show("pdf abierto"); }
	
                }

                 // Runs after every stage has finished.
                 efvr.parar();
             }
            catch (ObjectDisposedException)
              {c.trampa(1, "fallayamadaaprinter");}

            catch (Exception bfallo) { c.trampa(1, bfallo.Message + "fallorutina al empesar setup"); }

         }

        /// <summary>
        /// Ticking AUTO SELECT runs the preselection again; unticking it changes nothing, since
        /// PReselectFormas only ever ticks boxes.
        /// </summary>
        private void checkBox30_CheckedChanged(object sender, EventArgs e)
         {
            if (checkBox30.Checked) { PReselectFormas(); }
         }

    }
}
