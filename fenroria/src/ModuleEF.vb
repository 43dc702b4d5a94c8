Imports System.Web
Imports System.Security.Cryptography.X509Certificates
Imports fenroria.pr.gobierno.hacienda.hws

Namespace fenroria
''' <summary>
''' Module members exist once for the whole process, and any code in the project can reach them
''' without qualification. A value one screen stores here is therefore what the next screen reads.
''' Nothing in this module resets these fields between returns, so code that handles several returns
''' in one session must clear the flags, arrays and message fields itself.
''' </summary>
Module ModuleEF
    ''' <summary>
    ''' Starts False and is shared by every form for the life of the process, because it lives in a
    ''' module.
    ''' </summary>
    Public muestrabotones As Boolean = False
    ''' <summary>
    ''' An upper bound of 152 gives 153 elements, indexed 0 to 152. Each element starts as Nothing,
    ''' not an empty string, so calling a string member such as Length on an unset slot throws
    ''' NullReferenceException.
    ''' </summary>
    Friend w2data(152) As String
    ''' <summary>
    ''' Has the same 153-slot shape as w2data, so any index in range for one array is in range for
    ''' the other.
    ''' </summary>
    Friend heading(152) As String
    ''' <summary>
    ''' Has no initializer, so like every Boolean field it starts False until code sets it.
    ''' </summary>
    Friend especialista As Boolean
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so it can be compared or measured before
    ''' anything assigns it.
    ''' </summary>
    Friend estadopersonalfinalano As String = ""
    ''' <summary>
    ''' First of a set of proxy objects built from the WebReferenceTest reference, all with the T
    ''' suffix. Each is created once, when the module is first touched, and is then reused for every
    ''' call. Any data stored on them therefore persists across requests until overwritten.
    ''' WithEvents lets Handles clauses elsewhere bind to their events.
    ''' </summary>
    Friend WithEvents WSProcessTransactionT As New fenroria.WebReferenceTest.CorpEtieServices
    ''' <summary>
    ''' Same single shared instance as the other T-suffixed objects; there is never a fresh one per
    ''' request.
    ''' </summary>
    Friend SecurityT As New fenroria.WebReferenceTest.EtieSecurity
    ''' <summary>
    ''' Declared WithEvents, so event handlers can attach to this ticket object the same way as to
    ''' the proxy above.
    ''' </summary>
    Friend WithEvents ServiceTiketT As New fenroria.WebReferenceTest.ServiceTicket
    ''' <summary>
    ''' A plain shared object kept apart from the proxy; the module itself never links the two.
    ''' </summary>
    Friend ObjAutHeaderT As New fenroria.WebReferenceTest.AuthHeader
    ''' <summary>
    ''' Shared response object from the WebReferenceTest reference, declared WithEvents like the
    ''' ticket.
    ''' </summary>
    Friend WithEvents MyResponseT As New fenroria.WebReferenceTest.Response
    ''' <summary>
    ''' Shared user object for the WebReferenceTest set; it has a separate twin in the hws set
    ''' further down.
    ''' </summary>
    Friend usuarioT As New fenroria.WebReferenceTest.Users
    ''' <summary>
    ''' Shared PIN information object for the WebReferenceTest set, twinned by userpininfo in the
    ''' hws set.
    ''' </summary>
    Friend userpininfoT As New fenroria.WebReferenceTest.UserPinInformation
    ''' <summary>
    ''' Starts at 0. The hws set keeps its own twin, tipoformaParaRecupera, so code that switches
    ''' between the two references must update the matching counter.
    ''' </summary>
    Friend tipoformaParaRecuperaT As Integer = 0


    ''' <summary>
    ''' Start of a second, parallel set of objects from the pr.gobierno.hacienda.hws reference
    ''' imported at the top, mirroring the T-suffixed set type for type. The two sets never share
    ''' instances, so anything stored on one set (header, ticket, user, PIN data) is invisible to
    ''' the other.
    ''' </summary>
    Friend WithEvents WSProcessTransaction As New fenroria.pr.gobierno.hacienda.hws.EtieServices


    ''' <summary>
    ''' Shared security object for the hws set, separate from SecurityT.
    ''' </summary>
    Friend Security As New pr.gobierno.hacienda.hws.EtieSecurity
    ''' <summary>
    ''' Declared WithEvents, like its T-suffixed counterpart, so handlers can bind to it.
    ''' </summary>
    Friend WithEvents ServiceTiket As New pr.gobierno.hacienda.hws.ServiceTicket
    ''' <summary>
    ''' Shared header object for the hws set; the module never ties it to the proxy, so any such
    ''' link must be made by callers.
    ''' </summary>
    Friend ObjAutHeader As New pr.gobierno.hacienda.hws.AuthHeader
    ''' <summary>
    ''' Shared response object for the hws set. Because there is only one, a new response overwrites
    ''' whatever an earlier request left here.
    ''' </summary>
    Friend WithEvents MyResponse As New pr.gobierno.hacienda.hws.Response
    ''' <summary>
    ''' Shared user object for the hws set.
    ''' </summary>
    Friend usuario As New pr.gobierno.hacienda.hws.Users
    ''' <summary>
    ''' Shared PIN information object for the hws set.
    ''' </summary>
    Friend userpininfo As New pr.gobierno.hacienda.hws.UserPinInformation
    ''' <summary>
    ''' Starts at 0 and is independent of tipoformaParaRecuperaT.
    ''' </summary>
    Friend tipoformaParaRecupera As Integer = 0

    ''' <summary>
    ''' Text buffer that starts empty and is shared by every caller, so the last writer's content is
    ''' what the next reader sees.
    ''' </summary>
    Friend fileReader As String = ""

    ''' <summary>
    ''' Starts False; as a module field it is one value for the whole program run.
    ''' </summary>
    Friend Verciongratis As Boolean = False
    ''' <summary>
    ''' Starts as an empty string, so length or comparison checks work before it is set.
    ''' </summary>
    Public Ano As String = ""
    ''' <summary>
    ''' Starts as an empty string, like Ano.
    ''' </summary>
    Public Diaplanilla As String = ""
    ''' <summary>
    ''' Starts as an empty string.
    ''' </summary>
    Public clienteauasarse As String = ""
    ''' <summary>
    ''' Unlike its neighbours it has no initializer, so it holds Nothing until assigned. Code that
    ''' calls string members on it before then throws, although VB's equality test treats Nothing as
    ''' equal to "".
    ''' </summary>
    Public NUMERO_DE_CONFIRMACION As String
    Public datasalidasyactivadoLth As Boolean = False
    ''' <summary>
    ''' Integer with no initializer, so it starts at 0.
    ''' </summary>
    Public Queacerdespues As Integer
    ''' <summary>
    ''' This and the other TSoftware fields start empty and stay empty until set. Any request built
    ''' from them before that carries empty values.
    ''' </summary>
    Public TSoftwareIdm As String = ""
    ''' <summary>
    ''' Starts as an empty string.
    ''' </summary>
    Public nombreprograma As String = ""
    ''' <summary>
    ''' Starts empty, like the other TSoftware fields.
    ''' </summary>
    Public TSoftwareVendorId As String = ""
    ''' <summary>
    ''' Starts empty, like the other TSoftware fields.
    ''' </summary>
    Public TSoftwareVendorPassword As String = ""
    ''' <summary>
    ''' Starts empty, like the other TSoftware fields.
    ''' </summary>
    Public TSoftwareVersion As String = ""
    Public xL As New Garmebex.ClassXLMLARGA
    Public f1 As New automlib.Classfechas1
    Public xx As New Garmebex.ClassXLmcorta
    Public cc As New automlib.Cautom
    Public dt As New automlib.Clasedata
    Public xx1 As New Garmebex.ClassXLmdomi
    ''' <summary>
    ''' Created eagerly with New when the module initialises, so every caller shares this one
    ''' instance.
    ''' </summary>
    Public corpor As New Garmebex.Class1xlmcorp
    ''' <summary>
    ''' Created once at module initialisation and shared by all callers.
    ''' </summary>
    Public yuomemxf As New automlib.Class1enviadordataaaaaa
    Public dd As New automlib.Classdatahandler
    ''' <summary>
    ''' Created once at module initialisation and shared by all callers.
    ''' </summary>
    Public pueblos As New automlib.Classpueblos_crimypat
    ''' <summary>
    ''' Declared without New, so it holds Nothing until some code assigns an instance. Member access
    ''' before that throws NullReferenceException.
    ''' </summary>
    Public efs As automlib.Efiledataextra
    ''' <summary>
    ''' Also declared without New, so it holds Nothing until assigned, unlike the eagerly created
    ''' objects above.
    ''' </summary>
    Public cualific As Garmebex.ClassCualifica
    ''' <summary>
    ''' Another 153-slot array (indices 0 to 152) whose elements start as Nothing.
    ''' </summary>
    Public CompanyData(152) As String
    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Public versionprueva As Boolean = False
    Private outxml As String
    ''' <summary>
    ''' Starts as an empty string.
    ''' </summary>
    Public Servidor As String = ""
    ''' <summary>
    ''' Starts as an empty string.
    ''' </summary>
    Friend Companyid As String = ""
    ''' <summary>
    ''' Integer counter that starts at 0.
    ''' </summary>
    Friend plan9X As Integer = 0
    ''' <summary>
    ''' Starts empty, like the other TSoftware fields.
    ''' </summary>
    Public TSoftwareCertificate As String = ""
    ''' <summary>
    ''' Starts as an empty string.
    ''' </summary>
    Public certificadossegIV As String = ""
    ''' <summary>
    ''' Starts as an empty string.
    ''' </summary>
    Public TFormVersion As String = ""
    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Public Corta As Boolean = False
    ''' <summary>
    ''' One Boolean per Anejo name, all starting False. Nothing in this module sets them, so each
    ''' stays False until other code marks it and keeps its value until something clears it.
    ''' </summary>
    Public AnejoA As Boolean = False
    Public AnejoA1 As Boolean = False
    Public AnejoB As Boolean = False
    Public AnejoB2 As Boolean = False
    Public AnejoB1 As Boolean = False
    Public AnejoC As Boolean = False
    Public AnejoCh As Boolean = False
    Public AnejoCo As Boolean = False
    Public AnejoD As Boolean = False
    Public AnejoD1 As Boolean = False
    Public AnejoD2 As Boolean = False
    Public AnejoE As Boolean = False
    Public AnejoF As Boolean = False
    Public AnejoG As Boolean = False
    Public AnejoH As Boolean = False
    Public AnejoI As Boolean = False
    Public AnejoI2 As Boolean = False
    Public AnejoJ As Boolean = False
    Public AnejoK As Boolean = False
    Public AnejoL As Boolean = False
    Public AnejoM As Boolean = False
    Public AnejoN As Boolean = False
    Public AnejoO As Boolean = False
    Public AnejoP As Boolean = False
    Public AnejoQ As Boolean = False
    Public AnejoR As Boolean = False
    Public AnejoS As Boolean = False
    Public AnejoT As Boolean = False
    Public AnejoSerPro As Boolean = False
    ''' <summary>
    ''' Last of the Anejo flags; it starts False like the rest.
    ''' </summary>
    Public AnejoW2 As Boolean = False
    ''' <summary>
    ''' Starts False and is independent of versionprueva and Verciongratis.
    ''' </summary>
    Public Pruebatest As Boolean = False
    ''' <summary>
    ''' Starts False. When set, Formrecuperarconfirm2a opens the recovered confirmation PDF instead of
    ''' printing it.
    ''' </summary>
    Public botongenerarxlm As Boolean = False
    ''' <summary>
    ''' Starts as "0", but codigoerr1 sets it to "" on entry and only to "1" for result code 0.
    ''' After any call, "1" is therefore the only success marker, and "0" is seen only before the
    ''' first call.
    ''' </summary>
    Public WithEvents mensage4 As String = "0"
    ''' <summary>
    ''' First output line of codigoerr1. For errors it is "Error # " followed by the caller's
    ''' original text; for codes 0, 10 and 11 it is a short status.
    ''' </summary>
    Public WithEvents mensage1 As String = ""
    ''' <summary>
    ''' Main user-facing Spanish message. Several codes reuse identical text, and mensage1 then
    ''' carries the only distinguishing detail.
    ''' </summary>
    Public WithEvents mensage2 As String = ""
    ''' <summary>
    ''' Secondary line. Depending on the code, it holds an English technical label, a follow-up
    ''' instruction, the rest of a sentence begun in mensage2, or an empty or single-space string.
    ''' </summary>
    Public WithEvents mensage3 As String = ""

    ''' <summary>
    ''' Turns a result code given as text into up to four module-level strings instead of returning
    ''' a value. Callers read mensage1 to mensage4 right after the call, because the next call
    ''' overwrites them. For example, "-101" leaves mensage1 = "Error # -101", and mensage2 and
    ''' mensage3 hold the two halves of a sentence about an invalid username or password.
    ''' </summary>
    Public Sub codigoerr1(ByVal number As String)
        ' Holds the numeric form of number and is used only for the Select Case.
        Dim errorcode As Integer

        Try
            ' Cleared first, so a code that does not reach the success branch, or a conversion
            ' that throws, never leaves a "1" from an earlier call.
            mensage4 = ""
            ' Val reads leading numeric text, skips leading spaces and ignores what follows, so
            ' "-101abc" becomes -101. The Double it returns is narrowed to Integer, and a value
            ' beyond Integer range, such as "-99999999999", raises OverflowException, which the
            ' Catch below handles.
            errorcode = Val(number)

            ' A code not listed goes to Case Else, which replaces mensage1 to mensage3, and
            ' mensage4 stays "".
            Select Case errorcode
                Case 0
                    ' This is the only branch that sets all four fields and the only one that sets
                    ' mensage4 to "1".
                    mensage1 = "Resultado:  ok"
                    mensage2 = "OK"
                    mensage3 = "OK"
                    mensage4 = "1"
                ' The literal 010 is the integer 10, because VB reads leading zeros as decimal and
                ' octal needs &O. So input "10" or "010" lands here. mensage1 carries the text;
                ' mensage2 and mensage3 are cleared.
                Case 010

                    mensage1 = "OK prueba interna"
                    mensage2 = ""
                    mensage3 = ""

                ' 011 is the integer 11. As with 10, only mensage1 carries text.
                Case 011

                    mensage1 = "La coneccion esta fallando favor intente mas tarde"
                    mensage2 = ""
                    mensage3 = ""

                Case -100
                    ' Every error branch builds mensage1 from the raw input text, not errorcode.
                    ' Input " -100" therefore displays with its leading space, while "-100"
                    ' displays without it.
                    mensage1 = "Error # " & number
                    mensage2 = "Programa no autorizado para radicación electrónica. Favor de comunicarse con el proveedor de su programa."
                    ' mensage3 here begins with a space. Callers that trim or compare it need to
                    ' allow for that.
                    mensage3 = " Error Tecnico"

                Case -101
                    mensage1 = "Error # " & number
                    ' This message is one sentence split across two fields, "username" in mensage2
                    ' and "or password is not valid" in mensage3, so showing only mensage2 leaves
                    ' it cut off.
                    mensage2 = "El nombre de usuario"
                    mensage3 = "o contraseña no es válido."

                Case -102
                    mensage1 = "Error # " & number
                    ' Code -102 shares the session-expired meaning with -107 and -127. Only the
                    ' code in mensage1 tells them apart.
                    mensage2 = "Su sesión ha expirado."
                    mensage3 = ""

                Case -103

                    mensage1 = "Error # " & number
                    ' The uncertified-form message tells the user to contact their software
                    ' provider, as -100, -104, -105 and -200 do.
                    mensage2 = "El formulario no está certificado. Favor comunicarse con el proveedor de su programa."
                    mensage3 = ""

                Case -104
                    mensage1 = "Error # " & number
                    ' Covers an expired program certificate, and -105 covers an invalid one. Their
                    ' mensage3 is empty.
                    mensage2 = "El certificado del programa ha expirado. Favor comunicarse con el proveedor de su programa."
                    mensage3 = ""

                Case -105
                    mensage1 = "Error # " & number
                    mensage2 = "El certificado del programa no es válido. Favor comunicarse con el proveedor de su programa."
                    mensage3 = ""

                Case -107
                    mensage1 = "Error # " & number
                    ' The text matches -102 except for a trailing space.
                    mensage2 = "Su sesión ha expirado. "
                    mensage3 = ""

                Case -108
                    mensage1 = "Error # " & number
                    ' First use of the generic technical-problem message. The same mensage2 recurs
                    ' for many later codes, with mensage3 either empty or an English label naming
                    ' the failing step.
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""


                Case -109
                    mensage1 = "Error # " & number
                    ' Here the Spanish explanation fills mensage2, and mensage3 adds a separate
                    ' help line.
                    mensage2 = "Información de reintegro del año contributivo 2011 no coincide con los récords del Departamento de Hacienda. Verifique la cantidad que entró o puede comunicarse con el Departamento al (787) 722-0216. Luego de seleccionar su lenguaje oprima la opción 1, Planillas Individuos, Herencia, Donación y Negocio, después seleccione la opción 2, Establecer una reclamación.."
                    mensage3 = "También, puede comunicarse con nuestro personal de apoyo técnico al (787) 725-4200."

                Case -110
                    mensage1 = "Error # " & number
                    ' The sentence breaks mid-phrase. mensage3 starts with a space, so plain
                    ' concatenation mensage2 & mensage3 reads as one sentence.
                    mensage2 = "Contribución determinada del año contributivo 2011 no coincide con los récords del Departamento de Hacienda. Verifique la cantidad que entró o puede comunicarse con el Departamento al"
                    mensage3 = " (787) 722-0216. Luego de seleccionar su lenguaje oprima la opción 1, Planillas Individuos, Herencia, Donación y Negocio, después seleccione la opción 2, Establecer una reclamación. También puede comunicarse con nuestro personal de apoyo técnico al (787) 725-4200."


                Case -111
                    mensage1 = "Error # " & number
                    ' The whole message sits in mensage2 and mensage3 is empty, unlike the
                    ' neighbouring codes that split theirs.
                    mensage2 = "Número de seguro social o nombre del contribuyente no coincide con los récords del Departamento de Hacienda. Verifique la información que entró o puede comunicarse con el Departamento al (787) 722-0216. Luego de seleccionar su lenguaje oprima la opción 1, Planillas Individuos, Herencia, Donación y Negocio, después seleccione la opción 2, Establecer una reclamación. También puede comunicarse con nuestro personal de apoyo técnico al (787) 725-4200."
                    mensage3 = ""

                Case -113
                    mensage1 = "Error # " & number
                    ' An already-filed return. mensage3 directs the user to a button labelled
                    ' "Buscar Confirmacion de Planilla Radicada". Code -112104 uses the same
                    ' mensage3.
                    mensage2 = "Según los récords del Departamento de Hacienda, ya existe una planilla radicada electrónicamente para este contribuyente. Para corroborar esta información, se puede comunicar con el personal de apoyo técnico al (787) 725-4200. "
                    mensage3 = "Si no pudo obtener una copia indicando que fue radicada electronicamente o desconose si la misma fue radicada electronicamente presione Buscar Confirmacion de Planilla Radicada."

                Case -114
                    mensage1 = "Error # " & number
                    ' A payment-information failure that only asks the user to retry.
                    mensage2 = "Error en la información de pago. Por favor, intente nuevamente"
                    mensage3 = ""

                Case -115
                    mensage1 = "Error # " & number
                    ' Same generic text as -108, with an empty mensage3.
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""

                Case -117
                    mensage1 = "Error # " & number
                    ' A PIN and social security number mismatch. The help line sits in mensage3,
                    ' as for -109.
                    mensage2 = "El Número de Identificación Personal (PIN) y el número de Seguro Social no concuerdan con los récords del Departamento de Hacienda. Para corroborar esta información, se puede comunicar con el Departamento al (787) 722-0216. Luego de seleccionar su lenguaje oprima la opción 1, Planillas Individuos, Herencia, Donación y Negocio, después seleccione la opción 2, Establecer una reclamación"
                    mensage3 = "También, puede comunicarse con nuestro personal de apoyo técnico al (787) 725-4200."

                Case -127
                    mensage1 = "Error # " & number
                    ' The only session-expired variant that is bilingual in mensage2.
                    mensage2 = "Su sesión ha expirado. / Session has expired."
                    mensage3 = ""

                Case -129

                    mensage1 = "Error # " & number
                    ' mensage3 gives the English label "Invalid Soap Header" for the same fault
                    ' described in Spanish.
                    mensage2 = "El encabezado de autenticación de la aplicación es inválido."
                    mensage3 = "Invalid Soap Header"

                Case -130
                    mensage1 = "Error # " & number
                    ' An unregistered user. The whole message is in mensage2.
                    mensage2 = "Usuario no registrado. Debe registrarse a través del Número de Identificación Personal (PIN) asignado por el Departamento o con la información de su Planilla 2011."
                    mensage3 = ""


                Case -131
                    mensage1 = "Error # " & number
                    ' The user's social security number does not match the taxpayer's on the
                    ' return.
                    mensage2 = "El número de seguro social del Usuario no coincide con el número de seguro social del Contribuyente en la planilla."
                    mensage3 = ""

                Case -200

                    mensage1 = "Error # " & number
                    ' An invalid return format, referred to the software provider.
                    mensage2 = "Formato de planilla inválido. Favor comunicarse con el proveedor de su programa."
                    mensage3 = ""

                Case -201

                    mensage1 = "Error # " & number
                    ' The payment-date rule is split across mensage2 and mensage3, so both must be
                    ' shown in order to read it whole.
                    mensage2 = "Fecha de pago inválida. La fecha de pago no puede ser previa a la fecha de radicación de la planilla o posterior al 16 de abril de 2013, excepto si se"
                    mensage3 = "está rindiendo la misma luego de esta fecha, en cuyo caso, la fecha de pago tiene que ser igual a la fecha de radicación electrónica."

                Case -303

                    mensage1 = "Error # " & number
                    ' An invalid bank routing number. The user is asked to correct it and retry.
                    mensage2 = "El número de ruta del banco es inválido. Favor corregir y tratar nuevamente su proceso de radicación."
                    mensage3 = ""

                Case -900

                    mensage1 = "Error # " & number
                    ' From -900 to -905, mensage2 repeats the generic technical text. mensage3 is
                    ' empty, a space or an English label such as "Database Error".
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""


                Case -901

                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    ' mensage3 is a single space, not an empty string, so a test for "" treats it
                    ' as present.
                    mensage3 = " "


                Case -902

                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    ' The "Database Error" label is the only difference from -900 and -901.
                    mensage3 = "Database Error "

                Case -903

                    mensage1 = "Error # " & number
                    ' The minimum of 7 characters appears only in the message text; this module
                    ' never checks a username's length.
                    mensage2 = "El nombre de usuario ya existe. Por favor, intente con otro y verifique que tenga al menos 7 caracteres."
                    mensage3 = " "


                Case -904

                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    ' mensage3 labels a schema fault in English.
                    mensage3 = "Schema Internal Error "


                Case -905

                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    ' mensage3 starts with a space before its English label.
                    mensage3 = " Error Accessing OP"


                Case -906

                    mensage1 = "Error # " & number
                    ' An invalid SoftwareId, referred to the provider. mensage3 is a single space.
                    mensage2 = "SoftwareId inválido. Favor de comunicarse con el proveedor de su programa"
                    mensage3 = " "

                Case -907

                    mensage1 = "Error # " & number
                    ' An outdated program version. The provider referral sits in mensage3.
                    mensage2 = "La versión del programa con que se está enviando la planilla no es la última aprobada por Hacienda. "
                    mensage3 = "Favor comunicarse con el proveedor de su programa"


                Case -2100

                    mensage1 = "Error # " & number
                    ' From -2100 to -2102, codes relate to getting a confirmation number. Each
                    ' carries an English reason in mensage3 after the Spanish explanation.
                    mensage2 = "La planilla ya se recibió en el Departamento de Hacienda, pero no se puede proveer el Número de Confirmación. Para obtener copia de su planilla acceda a la página de Colecturia Virtual: www.hacienda.gobierno.pr y utilice el nombre de usuario y  contraseña registrado (creado).  Luego seleccione Servicios y Copia de Planilla Radicada Electrónicamente.    De confrontar problemas favor comunicarse con el personal de Colecturía Virtual al (787) 722-0216.  Luego de seleccionar su lenguaje, oprima la opción 5, Portal de Colecturía Virtual."
                    mensage3 = "XLM submitted not equal to original filed"


                Case -2101

                    mensage1 = "Error # " & number
                    ' No return was found under the social security number sent.
                    mensage2 = "No se ha recibido planilla en el Departamento de Hacienda bajo  el número de seguro social enviado por lo que no se puede proveer el Número de Confirmación.  Favor comunicarse con el proveedor de su programa."
                    mensage3 = "Social Security not found"


                Case -2102

                    mensage1 = "Error # " & number
                    ' Authentication did not complete, labelled "Invalid Token information".
                    mensage2 = "No se completó el proceso de autenticación por lo que no se puede proveer el Número de Confirmación. Favor comunicarse con el proveedor de su programa."
                    mensage3 = "Invalid Token information"


                Case -4000

                    mensage1 = "Error # " & number
                    ' -4000 and -4100 share the generic text and differ only in their English
                    ' mensage3 labels.
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Error generating serial number"


                Case -4100

                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Error updating payment information"


                Case -112100

                    mensage1 = "Error # " & number
                    ' The -1121xx codes start here. -112100 to -112102 use the generic text, each
                    ' with its own English label.
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "General Exception"


                Case -112101

                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Invalid Action Code"


                Case -112102

                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Communication Error"


                Case -112103

                    mensage1 = "Error # " & number
                    ' Unlike its neighbours, this code has a short specific message and an empty
                    ' mensage3.
                    mensage2 = "Número de seguro social inválido."
                    mensage3 = ""

                Case -112104

                    mensage1 = "Error # " & number
                    ' Matches -113 except that mensage2 omits "electrónicamente". mensage3 is
                    ' identical.
                    mensage2 = "Según los récords del Departamento de Hacienda, ya existe una planilla radicada para este contribuyente. Para corroborar esta información, se puede comunicar con el personal de apoyo técnico al (787) 725-4200."
                    mensage3 = "Si no pudo obtener una copia indicando que fue radicada electronicamente o desconose si la misma fue radicada electronicamente presione Buscar Confirmacion de Planilla Radicada."


                Case -112105

                    mensage1 = "Error # " & number
                    ' No prior return was found. The message lists other filing routes, and
                    ' mensage3 is empty.
                    mensage2 = "No aparece planilla radicada para el año contributivo 2011. Deberá rendir su planilla en papel, visitar uno de nuestros Centros de Orientación y Preparación de Planillas (de ser elegible) o utilizar los servicios de un Especialista."
                    mensage3 = ""

                Case -112201

                    mensage1 = "Error # " & number
                    ' The groups -1122xx, -1123xx, -1124xx and -1126xx follow one pattern. A last
                    ' digit of 1, 2 or 3 maps to "File Unavailable", "Accessing File" or "Read
                    ' File" under the generic text.
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "File Unavailable"

                Case -112202

                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Accessing File"


                Case -112203

                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Read File"

                Case -112301

                    mensage1 = "Error # " & number
                    ' Same three-label pattern as the -1122xx group, so only the code in mensage1
                    ' tells these apart.
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "File Unavailable"

                Case -112302

                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Accessing File"

                Case -112303

                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Read File"

                Case -112401

                    mensage1 = "Error # " & number
                    ' The pattern repeats for -1124xx.
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "File Unavailable"


                Case -112402

                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Accessing File"

                Case -112403

                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Read File"

                Case -112501

                    mensage1 = "Error # " & number
                    ' The RPC-unavailable message is bilingual within mensage2, and mensage3 is a
                    ' single space.
                    mensage2 = "RPC no disponible. Favor de notificar al (787) 725-4200. / RPC not available. Please notify at (787) 725-4200"
                    mensage3 = " "

                Case -112601

                    mensage1 = "Error # " & number
                    ' The pattern repeats for -1126xx.
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "File Unavailable"

                Case -112602

                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Accessing File"

                Case -112603

                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Read File"

                Case -112900

                    mensage1 = "Error # " & number
                    ' The -1129xx codes mix specific PIN messages with generic ones that carry
                    ' English step labels.
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "General Exception"


                Case -112901

                    mensage1 = "Error # " & number
                    ' An invalid PIN, with an empty mensage3.
                    mensage2 = "El Número de Identificación Personal (PIN) es inválido. "

                    mensage3 = ""

                Case -112902
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Accessing File"


                Case -112903
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Read File"


                Case -112904
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    ' mensage3 is "Add Record" here and "Update Record" for -112905.
                    mensage3 = "Add Record"

                Case -112905
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Update Record"

                Case -112906
                    mensage1 = "Error # " & number
                    mensage2 = "El Número de Identificación Personal (PIN) ya fue utilizado. Verifique que haya entrado el PIN correctamente o comuníquese con el personal de apoyo técnico al (787) 725-4200."
                    ' A PIN already used. mensage3 carries the English status "PIN Already
                    ' Validated".
                    mensage3 = "PIN Already Validated"

                Case -112907
                    mensage1 = "Error # " & number
                    mensage2 = "El Número de Identificación Personal (PIN) del cónyuge ya fue utilizado. Verifique que haya entrado el PIN correctamente o comuníquese con el personal de apoyo técnico al (787) 725-4200."
                    ' The spouse's PIN counterpart of -112906.
                    mensage3 = "Spouse PIN Already Validated or Taxpayer PIN Not Validated"

                Case -990100
                    mensage1 = "Error # " & number
                    ' -990100 to -990107 and -990200 to -990206 all give the generic text with an
                    ' empty mensage3. The code in mensage1 is the only thing that distinguishes
                    ' them.
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""

                Case -990101
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""

                Case -990102
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""

                Case -990103
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""

                Case -990104
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""

                Case -990105
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""

                Case -990106
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""

                Case -990107
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""

                Case -990200
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    ' The -9902xx series repeats the same generic message and empty mensage3 as
                    ' -9901xx.
                    mensage3 = ""

                Case -990201
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""

                Case -990202
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""

                Case -990203
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""

                Case -990204
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""

                Case -990205
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""

                Case -990206
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    ' The last listed code. Any other value goes to Case Else below.
                    mensage3 = ""

                Case Else
                    mensage1 = "Error # " & number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""

            End Select

        Catch ex As Exception
            ' Reached mainly when the Integer conversion overflows. mensage4 is already "", and
            ' mensage1 to mensage3 keep earlier values. MsgBox blocks until the user closes it, so
            ' the next line runs only after that.
            MsgBox(ex.Message & ex.TargetSite.ToString, , " proveedor.example")
            ' Called with 1 and the same exception message once the box is dismissed. The
            ' exception is not rethrown, so the caller continues normally.
            cc.trampa(1, ex.Message)

        End Try


    End Sub

End Module
End Namespace
