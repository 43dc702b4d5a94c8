' Turns numeric result codes returned by the filing web service into user-facing messages, and
' holds the process-wide state the rest of the client shares. A caller passes the code as text to
' codigoerr1 for Spanish or codigoerrEN for English. The routine converts it with Val, picks a
' branch in one Select Case, and writes the message into the shared fields mensage1 to mensage4,
' so the caller must read them before the next call overwrites them. The other members hold web
' service proxy objects, software identity strings and per-return flags. Because they are fields
' of a Module, one copy serves the whole application.
Imports System.Web.Services.Protocols
Imports System.Runtime.InteropServices
Imports System.IO
Imports automlib
Imports fenroria.tributa
Imports Garmebex
Namespace fenroria
''' <summary>
''' Every member of a VB Module is implicitly Shared, so each field below exists once per process
''' and every form or class that reads or writes it works on the same value.
''' </summary>
Module ModuleEF
    '--------------------------------------------------------objetos conbinados de envios radicados-----------agosto del 11 de 2016
    Public Ano As String = ""
    ''' <summary>
    ''' Initialized to an empty string, like Ano above, so callers can concatenate or test it before
    ''' the first assignment.
    ''' </summary>
    Public Diaplanilla As String = ""
    ''' <summary>
    ''' Empty-string default, so a comparison or concatenation made before the first assignment
    ''' works on a real string.
    ''' </summary>
    Public clienteauasarse As String = ""
    ''' <summary>
    ''' Unlike the fields around it, this has no initializer and is Nothing until assigned.
    ''' Concatenation with + or &amp; treats Nothing as empty, but calling a member such as Length
    ''' or Trim on it before assignment throws NullReferenceException.
    ''' </summary>
    Public NUMERO_DE_CONFIRMACION As String
    ''' <summary>
    ''' Explicitly False at start. Any routine that sets it stays True for the rest of the process
    ''' unless something resets it, because module fields are never reinitialized.
    ''' </summary>
    Public datasalidasyactivadoLth As Boolean = False
    ''' <summary>
    ''' Declared with upper bound 152, so it has 153 slots indexed 0 through 152. A loop written as
    ''' For i = 0 To 152 touches every slot, and index 153 throws IndexOutOfRangeException.
    ''' </summary>
    Public w2data(152) As String
    ''' <summary>
    ''' Same upper bound as w2data and CompanyData, so one loop over 0 To 152 can index all three
    ''' arrays without going out of range.
    ''' </summary>
    Public heading(152) As String
    ''' <summary>
    ''' Friend rather than Public, so it is visible only inside this assembly. Without an
    ''' initializer a Boolean starts False.
    ''' </summary>
    Friend especialista As Boolean
    ''' <summary>
    ''' Without an initializer an Integer starts at 0. That value is what any code reading it sees
    ''' before the first assignment.
    ''' </summary>
    Public Queacerdespues As Integer
    ''' <summary>
    ''' Starts False and, as a module field, keeps whatever value was last assigned for the life of
    ''' the process.
    ''' </summary>
    Public muestrabotones As Boolean = False
    ''' <summary>
    ''' Created when the module is first touched. WithEvents lets procedures bind to its events with
    ''' Handles clauses. Assigning a new instance to this field moves those handlers to the new
    ''' object automatically.
    ''' </summary>
    Friend WithEvents WSProcessTransactionT As New WebReferenceTest.CorpEtieServices

    ''' <summary>
    ''' Unlike its neighbours this proxy is not WithEvents, so no Handles clause can bind to its
    ''' events.
    ''' </summary>
    Friend SecurityT As New WebReferenceTest.EtieSecurity

    ''' <summary>
    ''' WithEvents instance of ServiceTicket from the WebReferenceTest reference. Handlers bound to
    ''' it follow any instance later assigned to this field.
    ''' </summary>
    Friend WithEvents ServiceTiketT As New WebReferenceTest.ServiceTicket
    ''' <summary>
    ''' Plain instance of AuthHeader from the WebReferenceTest reference, created at module
    ''' initialization like the other T-suffixed objects.
    ''' </summary>
    Friend ObjAutHeaderT As New WebReferenceTest.AuthHeader
    ''' <summary>
    ''' WithEvents Response instance from the WebReferenceTest reference. It is created up front, so
    ''' reading it before any call returns a default-constructed object rather than Nothing.
    ''' </summary>
    Friend WithEvents MyResponseT As New WebReferenceTest.Response
    ''' <summary>
    ''' Integer starting at 0, the T-suffixed twin of tipoformaParaRecupera further down. The two
    ''' are separate fields and do not track each other.
    ''' </summary>
    Friend tipoformaParaRecuperaT As Integer = 0
    ''' <summary>
    ''' Starts as "0", a value neither message routine ever writes: they write "" on entry and "1"
    ''' only for code 0. A "0" here therefore means neither routine has run yet.
    ''' </summary>
    Public WithEvents mensage4 As String = "0"
    ''' <summary>
    ''' Receives the first line of each message, always "Error # " followed by the caller's original
    ''' text for error codes, or a short OK or test line for the success codes.
    ''' </summary>
    Public WithEvents mensage1 As String = ""
    ''' <summary>
    ''' Receives the main explanatory text. Several branches split one sentence between this field
    ''' and mensage3, so a caller showing only this field can show a truncated sentence.
    ''' </summary>
    Public WithEvents mensage2 As String = ""
    ''' <summary>
    ''' Receives either the tail of a sentence begun in mensage2 or a short technical tag, and is
    ''' sometimes set to a single space rather than "".
    ''' </summary>
    Public WithEvents mensage3 As String = ""
    ''' <summary>
    ''' Spanish message lookup. It takes the service code as text and has no return value; its
    ''' results are the four mensage fields above, which the caller must read right after the call.
    ''' The Try covers the Integer conversion, so a bad number ends in the Catch rather than
    ''' propagating to the caller.
    ''' </summary>
    Public Sub codigoerr1(ByVal number As String)
        ' Everything, including the conversion of number to Integer, runs inside this Try, so an
        ' OverflowException from a value beyond Integer range is caught below instead of reaching
        ' the caller.
        Try
            ' Cleared before anything can throw, so a "1" left by an earlier successful call
            ' cannot survive a later failure or an exception in the conversion just below.
            mensage4 = ""
            ' Val reads the leading numeric part of the string, skipping blanks: "-101abc" gives
            ' -101 and an empty or non-numeric string gives 0. Assigning the Double to Integer
            ' rounds it, so "-100.7" becomes -101. A value such as "3000000000" does not fit an
            ' Integer and throws OverflowException.
            Dim l As Integer = Val(number)
            ' Codes with no Case of their own fall to Case Else, which shows only the code number
            ' and clears mensage2 and mensage3. Only mensage4 is reset on entry.
            Select Case l
                ' The only branch that writes all four fields with a success value and the only
                ' one that sets mensage4 to "1". A caller can test mensage4 = "1" instead of
                ' parsing mensage1. Because Val returns 0 for non-numeric text, input like "abc"
                ' also lands here.
                Case 0
                    mensage1 = "Resultado:  ok"
                    mensage2 = "OK"
                    mensage3 = "OK"
                    mensage4 = "1"
                ' Sets only mensage1. mensage2 and mensage3 keep the text of the previous call, so
                ' after a -101 call they still hold the user-name message.
                Case 10
                    mensage1 = "OK prueba interna"
                ' Like Case 10, this writes mensage1 alone and leaves mensage2 and mensage3 as the
                ' previous call set them.
                Case 11
                    mensage1 = "La coneccion esta fallando favor intente mas tarde"
                ' mensage1 uses the caller's original text, not the converted integer l, so input
                ' "-100 " shows as "Error # -100 " with its trailing blank. This is the prefix
                ' pattern every error branch below repeats.
                Case -100
                    mensage1 = "Error # " + number
                    mensage2 = " Programa no autorizado para radicación electrónica. Favor de comunicarse" +
                        " con el proveedor de su programa planillaweb.example a soporte@planillaweb.example"
                    mensage3 = " Error Tecnico"
                ' One sentence is split across two fields here: mensage2 holds its start and
                ' mensage3 its end. The caller must show both, in order, to present the whole
                ' message.
                Case -101
                    mensage1 = "Error # " + number
                    mensage2 = " El nombre de usuario "
                    mensage3 = "o contraseña no es válido."
                ' Every field is set explicitly, including an empty mensage3, so nothing from a
                ' previous call leaks into this result.
                Case -102
                    mensage1 = "Error # " + number
                    mensage2 = " Su sesión ha expirado."
                    mensage3 = ""
                ' This branch and the next two send the user to the software provider, each with a
                ' different opening sentence in mensage2 and an empty mensage3.
                Case -103
                    mensage1 = "Error # " + number
                    mensage2 = " El formulario no está certificado. " +
                        "Favor comunicarse con el proveedor de su programa planillaweb.example a soporte@planillaweb.example."
                    mensage3 = ""
                ' Same shape as -103, differing only in the opening sentence of mensage2.
                Case -104
                    mensage1 = "Error # " + number
                    mensage2 = " El certificado del programa ha expirado. " +
                        "Favor comunicarse con el proveedor de su programa planillaweb.example a soporte@planillaweb.example."
                    mensage3 = ""
                ' mensage2 here has no leading blank, unlike the -103 and -104 texts, so a caller
                ' that concatenates mensage1 and mensage2 directly gets no space between them.
                Case -105
                    mensage1 = "Error # " + number
                    mensage2 = "El certificado del programa no es válido. " +
                        "Favor comunicarse con el proveedor de su programa planillaweb.example a soporte@planillaweb.example."
                    mensage3 = ""
                ' Gives almost the same session-expired text as -102. The two codes stay
                ' distinguishable only through mensage1, which carries the number.
                Case -107
                    mensage1 = "Error # " + number
                    mensage2 = "Su sesión ha expirado. "
                    mensage3 = ""
                ' First use of the generic technical-problems paragraph, which many branches below
                ' repeat word for word. Those codes differ only in mensage1 and, in some cases, in
                ' the short tag placed in mensage3.
                Case -108
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""
                ' The whole long message sits in mensage2 alone, built by concatenating four
                ' literals at compile time, and mensage3 is cleared.
                Case -109
                    mensage1 = "Error # " + number
                    mensage2 = "Información de reintegro del año contributivo 2014 no coincide " +
                        "con los récords del Departamento de Hacienda. Verifique la cantidad que entró" +
                        " o puede comunicarse con el Departamento al (787)  622-0123. Luego de seleccionar " +
                        "su lenguaje oprima la opción 3, Planillas Individuos, después seleccione la opción 9"
                    mensage3 = ""
                ' The sentence breaks in the middle, after "al" in mensage2, and continues with
                ' the contact details in mensage3, so both fields must be shown together.
                Case -110
                    mensage1 = "Error # " + number
                    mensage2 = "Contribución determinada del año contributivo 2014 no coincide con los récords del" +
                        " Departamento de Hacienda. Verifique la cantidad que entró o puede comunicarse con" +
                        " el Departamento al"
                    mensage3 = " (787)  622-0123. Luego de seleccionar su lenguaje" +
                        " oprima la opción 3, Planillas Individuos, después seleccione la opción 9."
                ' A five-part concatenation into mensage2 alone. mensage3 is emptied so no earlier
                ' tail is appended to it.
                Case -111
                    mensage1 = "Error # " + number
                    mensage2 = "Número de seguro social o nombre del contribuyente no coincide con los " +
                        "récords del Departamento de Hacienda. Verifique la información que entró o puede comunicarse" +
                        " con el Departamento al (787)  622-0123. Luego de seleccionar su lenguaje oprima la opción 3," +
                        " Planillas Individuos y después seleccione la opción 9. También puede comunicarse con nuestro " +
                        "personal de apoyo técnico al (787) 725-4200."
                    mensage3 = ""
                ' mensage3 here is a second full sentence that names a screen button, not a
                ' technical tag. -112104 below uses the identical mensage3 text.
                Case -113
                    mensage1 = "Error # " + number
                    mensage2 = "Según los récords del Departamento de Hacienda, ya existe una planilla radicada" +
                        " electrónicamente para este contribuyente. Para corroborar esta información," +
                        " se puede comunicar con el personal de apoyo técnico al (787) 725-4200. "
                    mensage3 = "Si no pudo obtener una copia indicando que fue radicada electronicamente o desconose si la misma fue radicada electronicamente presione Buscar Confirmacion de Planilla Radicada."
                ' A short payment-data message with mensage3 cleared, so the pair reads as one
                ' self-contained line.
                Case -114
                    mensage1 = "Error # " + number
                    mensage2 = "Error en la información de pago. Por favor, intente nuevamente"
                    mensage3 = ""
                ' Same generic technical paragraph as -108, with mensage3 emptied.
                Case -115
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""
                ' Four literals concatenated into mensage2. mensage3 is cleared so nothing from an
                ' earlier call remains.
                Case -117
                    mensage1 = "Error # " + number
                    mensage2 = "El Número de Identificación Personal (PIN) y el número de Seguro Social no concuerdan con los " +
                        "récords del Departamento de Hacienda. Para corroborar esta información, se puede comunicar con " +
                        "el Departamento al (787)  622-0123. Luego de seleccionar su lenguaje oprima la opción 3, Planillas" +
                        " Individuos y  después seleccione la opción 9"
                    mensage3 = ""
                ' mensage2 carries Spanish and English text in one string, separated by " / ", so
                ' this branch gives a bilingual result even though the routine is the Spanish one.
                Case -127
                    mensage1 = "Error # " + number
                    mensage2 = "Su sesión ha expirado. / Session has expired."
                    mensage3 = ""
                ' From here on many branches pair the Spanish user text in mensage2 with a short
                ' English technical tag in mensage3, here the SOAP header label.
                Case -129
                    mensage1 = "Error # " + number
                    mensage2 = "El encabezado de autenticación de la aplicación es inválido."
                    mensage3 = "Invalid Soap Header"
                ' A single long Spanish sentence in mensage2 with mensage3 cleared.
                Case -130
                    mensage1 = "Error # " + number
                    mensage2 = "Usuario no registrado. Debe registrarse a través del Número de Identificación Personal (PIN) asignado por el Departamento o con la información de su Planilla 2014."
                    mensage3 = ""
                ' Compares user and taxpayer identity numbers. The whole message fits in mensage2.
                Case -131
                    mensage1 = "Error # " + number
                    mensage2 = "El número de seguro social del Usuario no coincide con el número de seguro social del Contribuyente en la planilla."
                    mensage3 = ""
                ' Another provider-contact message, complete in mensage2, with mensage3 emptied.
                Case -200
                    mensage1 = "Error # " + number
                    mensage2 = "Formato de planilla inválido. Favor comunicarse con el proveedor de su programa planillaweb.example a soporte@planillaweb.example."
                    mensage3 = ""
                ' The payment-date rule runs over both fields: mensage2 ends in mid-sentence with
                ' "si se" and mensage3 completes it.
                Case -201
                    mensage1 = "Error # " + number
                    mensage2 = "Fecha de pago inválida. La fecha de pago no puede ser previa a la fecha de radicación de la planilla o posterior al 15 de abril de 2016, excepto si se"
                    mensage3 = "está rindiendo la misma luego de esta fecha, en cuyo caso, la fecha de pago tiene que ser igual a la fecha de radicación electrónica."
                ' This code has a branch only in the Spanish routine. Passed to codigoerrEN it
                ' matches nothing, and the previous messages stay in place there.
                Case -222
                    mensage1 = "Error # " + number
                    mensage2 = "Según nuestro sistema, usted ya radicó electrónicamente una planilla para el año contributivo 2015. Para corroborar esta información, se puede comunicar con el Departamento al (787) 725-4200. Si su intención es radicar una planilla enmendada,"
                    mensage3 = " asegúrese marcar el óvalo Planilla Enmendada. No se permite radicar la planilla enmendada si no radicó electrónicamente la planilla original."
                ' A bank-routing message complete in mensage2, with mensage3 set to "".
                Case -303
                    mensage1 = "Error # " + number
                    mensage2 = "El número de ruta del banco es inválido. Favor corregir y tratar nuevamente su proceso de radicación."
                    mensage3 = ""
                ' Generic technical paragraph with an empty mensage3. -900 and -901 differ only in
                ' mensage3, which is "" here and a single space in the next branch.
                Case -900
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""
                ' mensage3 is a single space, not "", so a test such as mensage3 = "" or
                ' String.IsNullOrEmpty is False here. A caller that trims first sees it as empty.
                Case -901
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = " "
                ' The generic paragraph is paired with the tag "Database Error " in mensage3,
                ' which keeps its trailing space.
                Case -902
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Database Error "
                ' User-name-taken message. mensage3 is again a single space rather than empty.
                Case -903
                    mensage1 = "Error # " + number
                    mensage2 = "El nombre de usuario ya existe. Por favor, intente con otro y verifique que tenga al menos 7 caracteres."
                    mensage3 = " "
                ' Generic paragraph with an English schema tag in mensage3.
                Case -904
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Schema Internal Error "
                ' Generic paragraph. The mensage3 tag begins with a blank, so it reads " Error
                ' Accessing OP".
                Case -905
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = " Error Accessing OP"
                ' mensage3 is a single space, as in -901 and -903.
                Case -906
                    mensage1 = "Error # " + number
                    mensage2 = "SoftwareId inválido. Favor de comunicarse con el proveedor de su programa planillaweb.example a soporte@planillaweb.example"
                    mensage3 = " "
                ' The provider-contact sentence goes to mensage3 here rather than being appended
                ' to mensage2, so both fields need showing.
                Case -907
                    mensage1 = "Error # " + number
                    mensage2 = "La versión del programa con que se está enviando la planilla no es la última aprobada por Hacienda. "
                    mensage3 = "Favor comunicarse con el proveedor de su programa planillaweb.example a soporte@planillaweb.example"
                ' mensage3 carries the English tag "Invalid Username" alongside the Spanish
                ' explanation.
                Case -1001
                    mensage1 = "Error # " + number
                    mensage2 = "El Nombre de Usuario escogido para registrarse ya se encuentra escogido en nuestro sistema. Favor intentar con un Nombre de Usuario diferente."
                    mensage3 = "Invalid Username"
                ' mensage2 contains the Spanish paragraph followed by its English translation
                ' after " / ". mensage3 holds the login-failure tag, the same tag codigoerrEN uses
                ' for this code.
                Case -1002
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos.  Por favor, intente nuevamente.  Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error,  el día y la hora en que lo recibió. / We are experiencing technical problems.  Please, try again.  If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = "CVService Login Failed"
                ' The bilingual Spanish and English text sits entirely in mensage2, and mensage3
                ' is cleared.
                Case -1003
                    mensage1 = "Error # " + number
                    mensage2 = "La información requerida para crear el usuario en Colecturía Virtual fue enviada de forma incorrecta.  Favor comunicarse con el proveedor de su programa. /The information required to create the Virtual Collections Office user was sent incorrectly. Please contact your program provider. planillaweb.example a soporte@planillaweb.example.  "
                    mensage3 = ""
                ' The longest message, a multi-step instruction in mensage2. mensage3 keeps an
                ' English tag for the mismatch case, identical in both routines.
                Case -2100
                    mensage1 = "Error # " + number
                    mensage2 = "La planilla ya se recibió en el Departamento de Hacienda, pero no se puede proveer el Número de Confirmación. Para obtener copia de su planilla acceda a la página de Colecturia Virtual:https://colecturia.hacienda.gobierno.pr/Portal   y utilice el nombre de usuario y  contraseña registrado (creado).  Luego seleccione Servicios y Copia de Planilla Radicada Electrónicamente.    De confrontar problemas favor comunicarse con el personal de Colecturía Virtual al (787)  622-0123.  Luego de seleccionar su lenguaje, oprima la seleccionar su lenguaje, oprima la opción 3, Planillas de Individuos y después seleccione la opción 9."
                    mensage3 = "XLM submitted not equal to original filed"
                ' The English tag in mensage3 names the lookup that failed, while mensage2 gives
                ' the Spanish explanation.
                Case -2101
                    mensage1 = "Error # " + number
                    mensage2 = "No se ha recibido planilla en el Departamento de Hacienda bajo  el número de seguro social enviado por lo que no se puede proveer el Número de Confirmación.  Favor comunicarse con el proveedor de su programa  planillaweb.example a soporte@planillaweb.example. "
                    mensage3 = "Social Security not found"
                ' As in -2101, mensage3 holds a short English tag describing the failure.
                Case -2102
                    mensage1 = "Error # " + number
                    mensage2 = "No se completó el proceso de autenticación por lo que no se puede proveer el Número de Confirmación. Favor comunicarse con el proveedor de su programa planillaweb.example a soporte@planillaweb.example."
                    mensage3 = "Invalid Token information"
                ' Generic paragraph, with the English tag in mensage3 as the only thing that tells
                ' -4000 apart from -4100 besides the number.
                Case -4000
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Error generating serial number"
                ' Same generic paragraph as -4000. mensage3 names a payment-update failure
                ' instead.
                Case -4100
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Error updating payment information"
                ' -112100 through -112102 share the generic paragraph and differ only in their
                ' mensage3 tags.
                Case -112100
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "General Exception"
                Case -112101
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Invalid Action Code"
                Case -112102
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Communication Error"
                ' Unlike its neighbours this code gives a specific identity-number message and an
                ' empty mensage3.
                Case -112103
                    mensage1 = "Error # " + number
                    mensage2 = "Número de seguro social inválido."
                    mensage3 = ""
                ' mensage2 opens with an English phrase before the Spanish text, and mensage3
                ' repeats the button instruction used by -113.
                Case -112104
                    mensage1 = "Error # " + number
                    mensage2 = "Taxpayer Filed 2015 Tax Form  Según los récords del Departamento de Hacienda, ya existe una planilla radicada para este contribuyente. Para corroborar esta información, se puede comunicar con el personal de apoyo técnico al (787) 725-4200."
                    mensage3 = "Si no pudo obtener una copia indicando que fue radicada electronicamente o desconose si la misma fue radicada electronicamente presione Buscar Confirmacion de Planilla Radicada."
                ' Complete in mensage2. mensage3 is cleared.
                Case -112105
                    mensage1 = "Error # " + number
                    mensage2 = "No aparece planilla radicada para el año contributivo 2014. Deberá rendir su planilla en papel, visitar uno de nuestros Centros de Orientación y Preparación de Planillas (de ser elegible) o utilizar los servicios de un Especialista."
                    mensage3 = ""
                ' Codes -112201 to -112203, -112301 to -112303, -112401 to -112403 and -112601 to
                ' -112603 form four parallel triples. Each triple uses the tags File Unavailable,
                ' Accessing File and Read File in that order.
                Case -112201
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "File Unavailable"
                Case -112202
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Accessing File"
                Case -112203
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Read File"
                Case -112301
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "File Unavailable"
                Case -112302
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Accessing File"
                Case -112303
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Read File"
                Case -112401
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "File Unavailable"
                Case -112402
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Accessing File"
                Case -112403
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Read File"
                ' mensage2 holds the message in both languages separated by " / ", and mensage3 is
                ' a single space.
                Case -112501
                    mensage1 = "Error # " + number
                    mensage2 = "RPC no disponible. Favor de notificar al (787) 725-4200. / RPC not available. Please notify at (787) 725-4200"
                    mensage3 = " "
                Case -112601
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "File Unavailable"
                Case -112602
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Accessing File"
                Case -112603
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Read File"
                ' Generic paragraph tagged "General Exception", the same tag used for -112100, so
                ' those two codes differ only in mensage1.
                Case -112900
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "General Exception"
                ' A specific PIN message with empty mensage3, breaking the run of generic
                ' technical branches around it.
                Case -112901
                    mensage1 = "Error # " + number
                    mensage2 = "El Número de Identificación Personal (PIN) es inválido. "
                    mensage3 = ""
                Case -112902
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Accessing File"
                Case -112903
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Read File"
                Case -112904
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Add Record"
                Case -112905
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = "Update Record"
                ' PIN-reuse message in Spanish, with an English tag in mensage3 describing the
                ' same condition.
                Case -112906
                    mensage1 = "Error # " + number
                    mensage2 = "El Número de Identificación Personal (PIN) ya fue utilizado. Verifique que haya entrado el PIN correctamente o comuníquese con el personal de apoyo técnico al (787) 725-4200."
                    mensage3 = "PIN Already Validated"
                ' Same as -112906 but for the spouse's PIN, and its mensage3 tag covers two
                ' distinct conditions in one string.
                Case -112907
                    mensage1 = "Error # " + number
                    mensage2 = "El Número de Identificación Personal (PIN) del cónyuge ya fue utilizado. Verifique que haya entrado el PIN correctamente o comuníquese con el personal de apoyo técnico al (787) 725-4200."
                    mensage3 = "Spouse PIN Already Validated or Taxpayer PIN Not Validated"
                ' The fifteen codes from -990100 to -990206 all produce the generic paragraph with
                ' an empty mensage3. Only the number in mensage1 tells them apart.
                Case -990100
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""
                Case -990101
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""
                Case -990102
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""
                Case -990103
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""
                Case -990104
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""
                Case -990105
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""
                Case -990106
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""
                Case -990107
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""
                Case -990200
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""
                Case -990201
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""
                Case -990202
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""
                Case -990203
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""
                Case -990204
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""
                Case -990205
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""
                Case -990206
                    mensage1 = "Error # " + number
                    mensage2 = "Estamos confrontando problemas técnicos. Por favor, intente nuevamente. Si este mensaje de error continúa, favor de notificarlo a través de techsupport@hacienda.gobierno.pr. Incluya el número del código de error, el día y la hora en que lo recibió."
                    mensage3 = ""
                ' Reached by any value without its own branch, including codes listed only in
                ' codigoerrEN, of which there are none, and unlisted codes such as -106, which
                ' gives "Error # -106" and two empty fields.
                Case Else
                    mensage1 = "Error # " + number
                    mensage2 = ""
                    mensage3 = ""
            End Select
        Catch ex As Exception
            ' Shows the exception text immediately followed by ex.TargetSite with no separator, in
            ' an OK-only box. Because mensage4 was cleared first, an overflowing input leaves
            ' mensage4 as "" and mensage1 to mensage3 unchanged.
            MsgBox(ex.Message + ex.TargetSite.ToString, MsgBoxStyle.OkOnly, " planillaweb.example")
            ' After the message box, the exception text is also passed, with the value 1, to
            ' trampa on the module's shared cc object.
            cc.trampa(1, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' English counterpart of codigoerr1, with the same module fields as output. It has no Case
    ''' 10, 11 or -222, so those codes fall through and leave the previous messages in place.
    ''' As in codigoerr1, mensage4 is "1" only when the code is 0.
    ''' </summary>
    Public Sub codigoerrEN(ByVal number As String)
        ' As in codigoerr1, the Try wraps the conversion, so an out-of-range input ends in the
        ' Catch below with mensage1 to mensage3 unchanged.
        Try
            ' Cleared on entry, as in codigoerr1. Only Case 0 sets it again.
            mensage4 = ""
            ' Same Val conversion as codigoerr1: "-101abc" becomes -101, text without a leading
            ' number becomes 0 and selects the success branch, and a value beyond Integer range
            ' throws OverflowException.
            Dim l As Integer = Val(number)

            ' Several branches here (-112601, -112902) set only mensage1 and mensage2.
            ' mensage3 keeps whatever the previous call left in it.
            Select Case l

                ' Writes all four fields, like the Spanish Case 0. Only mensage1 differs in
                ' wording, so a caller that tests mensage4 = "1" behaves the same in either
                ' language.
                Case 0
                    mensage1 = "Result:  ok"
                    mensage2 = "OK"
                    mensage3 = "OK"
                    mensage4 = "1"
                ' Error branches use the same "Error # " prefix and raw input text as the Spanish
                ' routine, so code that parses mensage1 works with either routine.
                Case -100
                    mensage1 = "Error # " + number
                    mensage2 = "The software is not authorized for electronic filing. Please contact the software provider."
                    mensage3 = ""
                ' Unlike the Spanish -101, which splits the sentence over mensage2 and mensage3,
                ' the English text is complete in mensage2.
                Case -101
                    mensage1 = "Error # " + number
                    mensage2 = "The user name or password is not valid."
                    mensage3 = ""
                ' From here on the English branches mostly set mensage3 to "", where codigoerr1
                ' often puts a technical tag. A caller that shows mensage3 gets less detail in
                ' English.
                Case -102
                    mensage1 = "Error # " + number
                    mensage2 = "Session has expired.."
                    mensage3 = ""
                Case -103
                    mensage1 = "Error # " + number
                    mensage2 = "Form is not certified. Please contact the software provider."
                    mensage3 = ""
                Case -104
                    mensage1 = "Error # " + number
                    mensage2 = "The software certificate has expired. Please contact the software provider."
                    mensage3 = ""
                Case -105
                    mensage1 = "Error # " + number
                    mensage2 = "The software certificate is not valid. Please contact the software provider."
                    mensage3 = ""
                Case -107
                    mensage1 = "Error # " + number
                    mensage2 = "Session has expired."
                    mensage3 = ""
                ' Generic English technical paragraph, reused by most of the 900-series, the
                ' file-access and the 990-series codes below.
                Case -108
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -109
                    mensage1 = "Error # " + number
                    mensage2 = "4200. / The 2014 taxable year refund information does not match the Treasury Department’s records. Verify the amount entered or you can contact the Department at (787) 622-0123. After selecting your language, press option 3, Individual Returns and then select option 9"
                    mensage3 = "También, puede comunicarse con nuestro personal de apoyo técnico al (787) 725-4200."
                Case -110
                    mensage1 = "Error # " + number
                    mensage2 = "Contribución determinada del año contributivo 2014 no coincide con los récords del Departamento de Hacienda. Verifique la cantidad que entró o puede comunicarse con el Departamento al (787) 622-0123. Luego de seleccionar su lenguaje, oprima la opción 3, Planillas de Individuos y después seleccione la opción 9. También puede comunicarse con "
                    mensage3 = ""
                Case -111
                    mensage1 = "Error # " + number
                    mensage2 = "Taxpayer SSN or name does not match the Treasury Department’s records. Verify the information entered or you can contact the Department at (787) 622-0123. After selecting your language, press option 3, Individual Returns and then select option 9. Also, you can contact our Help Desk at (787) 725-4200. "
                    mensage3 = ""
                ' A complete English sentence in mensage2 with mensage3 emptied. The Spanish
                ' version of this code adds a button hint in mensage3 that this branch does not.
                Case -113
                    mensage1 = "Error # " + number
                    mensage2 = "According to the Treasury Department() 's records, a tax return has already been electronically filed for the taxpayer. To validate this information, you may contact our Help Desk at (787) 725-4200."
                    mensage3 = ""
                Case -114
                    mensage1 = "Error # " + number
                    mensage2 = "Error in the payment data. Please try again."
                    mensage3 = ""
                Case -115
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems. Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -117
                    mensage1 = "Error # " + number
                    mensage2 = "The Personal Identification Number (PIN) and Social Security number do not match the Treasury Department’s records. To validate this information, you can contact the Department at (787) 622-0123. After selecting your language, press option 3, Individual Returns and then select option 9."
                    mensage3 = ""
                ' English only, whereas the Spanish routine returns bilingual text for this code.
                Case -127
                    mensage1 = "Error # " + number
                    mensage2 = "Session has expired."
                    mensage3 = ""
                ' The English branch drops the "Invalid Soap Header" tag the Spanish routine
                ' places in mensage3 and leaves it empty.
                Case -129
                    mensage1 = "Error # " + number
                    mensage2 = "The authentication header of the software is invalid."
                    mensage3 = ""
                Case -130
                    mensage1 = "Error # " + number
                    mensage2 = "User not registered. You must register using the Personal Identification Number (PIN) assigned by the Department or the 2014 Return information."
                    mensage3 = ""
                Case -131
                    mensage1 = "Error # " + number
                    mensage2 = "User’s social security number does not match the Taxpayer() 's social security number in the return."
                    mensage3 = ""
                Case -200
                    mensage1 = "Error # " + number
                    mensage2 = "Tax return format invalid. Please contact the software provider"
                    mensage3 = ""
                ' The whole payment-date rule fits in mensage2 here, while the Spanish version
                ' splits it across two fields.
                Case -201
                    mensage1 = "Error # " + number
                    mensage2 = "Invalid payment date. Payment date cannot be previous to return filing date or after April 15, 2016, except when filing is after this date in which case, the payment date must be the same as the electronic filing date."
                    mensage3 = ""
                Case -303
                    mensage1 = "Error # " + number
                    mensage2 = "The routing number is invalid. Please review and correct the information and re-start the submission process."
                    mensage3 = ""
                Case -900
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -901
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -902
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                ' Both mensage2 and mensage3 are emptied, so for this code the English result is
                ' only the "Error # " line in mensage1.
                Case -903
                    mensage1 = "Error # " + number
                    mensage2 = ""
                    mensage3 = ""
                Case -904
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -905
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                ' Shorter than the Spanish text: only a provider-contact sentence, with mensage3
                ' empty.
                Case -906
                    mensage1 = "Error # " + number
                    mensage2 = "Please contact your software provider."
                    mensage3 = ""
                Case -907
                    mensage1 = "Error # " + number
                    mensage2 = "The software version that is being sent is not the final form approved by the Treasury. Please contact the vendor of your program."
                    mensage3 = ""
                Case -1001
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems Creating user in Colecturía Virtual. "
                    mensage3 = ""
                ' One of the few English branches that keeps a tag in mensage3, identical to the
                ' Spanish one for this code.
                Case -1002
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.  Please, try again.  If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = "CVService Login Failed"
                Case -1003
                    mensage1 = "Error # " + number
                    mensage2 = "The information required to create the Virtual Collections Office user was sent incorrectly. Please contact your program provider"
                    mensage3 = ""
                ' Keeps the same English mismatch tag in mensage3 as the Spanish routine.
                Case -2100
                    mensage1 = "Error # " + number
                    mensage2 = "The return was received by the Department of Treasury, but the Confirmation Number cannot be provided. To obtain a copy of your return, access the Virtual Collections Office: https://colecturia.hacienda.gobierno.pr/Portal and use the registered (created) user name and password. Then select Services and Copy of Returns Filed Electronically. If you have any problems you can contact the Department at (787) 622-0123. After selecting your language, press option 3, Individual Returns and then select option 9. "
                    mensage3 = "XLM submitted not equal to original filed"
                ' -2101 and -2102 give identical English text, so only mensage1 distinguishes
                ' them, whereas the Spanish routine gives each a different message and tag.
                Case -2101
                    mensage1 = "Error # " + number
                    mensage2 = "The return was received by the Department of Treasury, but the Confirmation Number cannot be provided. Please contact the software provider."
                    mensage3 = ""
                Case -2102
                    mensage1 = "Error # " + number
                    mensage2 = "The return was received by the Department of Treasury, but the Confirmation Number cannot be provided. Please contact the software provider."
                    mensage3 = ""
                Case -4000
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -4100
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -112100
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -112101
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -112102
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -112103
                    mensage1 = "Error # " + number
                    mensage2 = "Invalid Social Security number."
                    mensage3 = ""
                Case -112104
                    mensage1 = "Error # " + number
                    mensage2 = "According to the Treasury Department() 's records, a tax return hasalready been filed for the taxpayer.To validate this information, you may contact our Help Desk at (787) 725-4200."
                    mensage3 = ""
                Case -112105
                    mensage1 = "Error # " + number
                    mensage2 = "No return is shown as filed for taxable year 2014 You must file your return in paper form, visit one of our Tax Return Preparation and Orientation Centers (if eligible) or use a Specialist 's services."
                    mensage3 = ""
                Case -112201
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                ' -112202 and -112203 keep their Accessing File and Read File tags in mensage3.
                ' The rest of their triple and the other file-access triples get "".
                Case -112202
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = "Accessing File"
                Case -112203
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = "Read File"
                ' Unlike the Spanish routine, the -112301 to -112303 and -112401 to -112403
                ' branches here leave mensage3 empty, so the file-access tag is not available in
                ' English.
                Case -112301
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -112302
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -112303
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -112401
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -112402
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -112403
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                ' English only, without the single-space mensage3 the Spanish routine sets for
                ' this code.
                Case -112501
                    mensage1 = "Error # " + number
                    mensage2 = "RPC not available. Please notify at (787) 725-4200"
                    mensage3 = ""
                ' With no mensage3 assignment, a call for this code right after -1002 still shows
                ' "CVService Login Failed" in mensage3.
                Case -112601
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                Case -112602
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -112603
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -112900
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                ' Specific PIN message, with mensage3 cleared so the previous value cannot remain.
                Case -112901
                    mensage1 = "Error # " + number
                    mensage2 = "The Personal Identification Number (PIN) is invalid."
                    mensage3 = ""
                ' As with -112601, mensage3 is not touched here. After a -2100 call it still holds
                ' that call's mismatch tag.
                Case -112902
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                Case -112903
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -112904
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -112905
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                ' The English PIN-reuse branch clears mensage3 instead of setting the tag used in
                ' the Spanish routine.
                Case -112906
                    mensage1 = "Error # " + number
                    mensage2 = "The Personal Identification Number (PIN) has been used. Check if you entered the PIN correctly or call our Help Desk at (787) 725-4200."
                    mensage3 = ""
                Case -112907
                    mensage1 = "Error # " + number
                    mensage2 = "The Personal Identification Number (PIN) for the spouse has been used. Check if you entered the PIN correctly or call our Help Desk at (787) 725-4200."
                    mensage3 = ""
                ' The fifteen 990-series codes again give one shared paragraph with an empty
                ' mensage3. With no Case Else after them, any code not named in this Select, such
                ' as -106, leaves mensage1 to mensage3 exactly as before.
                Case -990100
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -990101
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -990102
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -990103
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -990104
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -990105
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -990106
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -990107
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -990200
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -990201
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -990202
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -990203
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -990204
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -990205
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
                Case -990206
                    mensage1 = "Error # " + number
                    mensage2 = "We are experiencing technical problems.Please, try again. If this error message continues, please notify it by e-mail at techsupport@hacienda.gobierno.pr. Include the error code number, the day and the time you receive it."
                    mensage3 = ""
            End Select
        Catch ex As Exception
            ' Same handler as in codigoerr1: the exception text concatenated directly with
            ' TargetSite in an OK-only box. The conversion runs after mensage4 is cleared, so here
            ' too an exception leaves mensage4 as "".
            MsgBox(ex.Message + ex.TargetSite.ToString, MsgBoxStyle.OkOnly, " planillaweb.example")
            ' Passes the same value 1 and exception text to cc.trampa that codigoerr1 passes.
            cc.trampa(1, ex.Message)
        End Try
    End Sub
    '------------------etica personal------------
    Friend estadopersonalfinalano As String = ""
    ''' <summary>
    ''' Counterpart of WSProcessTransactionT, but from the pr.gobierno.hacienda.hws reference and of
    ''' type EtieServices rather than CorpEtieServices. Both are created when the module first
    ''' initializes, whichever one later code uses.
    ''' </summary>
    Friend WithEvents WSProcessTransaction As New fenroria.pr.gobierno.hacienda.hws.EtieServices
    ''' <summary>
    ''' Counterpart of SecurityT from the hws reference. Like it, this field is not WithEvents.
    ''' </summary>
    Friend Security As New fenroria.pr.gobierno.hacienda.hws.EtieSecurity
    ''' <summary>
    ''' WithEvents, so Handles clauses can bind to its events. Assigning a new ServiceTicket to the
    ''' field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents ServiceTiket As New fenroria.pr.gobierno.hacienda.hws.ServiceTicket
    ''' <summary>
    ''' hws counterpart of ObjAutHeaderT. It is a separate object, so filling one header leaves the
    ''' other unchanged.
    ''' </summary>
    Friend ObjAutHeader As New fenroria.pr.gobierno.hacienda.hws.AuthHeader
    ''' <summary>
    ''' WithEvents Response from the hws reference. It is a separate object from MyResponseT, and
    ''' results stored in one do not appear in the other.
    ''' </summary>
    Friend WithEvents MyResponse As New fenroria.pr.gobierno.hacienda.hws.Response
    ''' <summary>
    ''' Users instance from the hws reference with no T-suffixed twin in this module, created at
    ''' module initialization.
    ''' </summary>
    Friend usuario As New pr.gobierno.hacienda.hws.Users
    ''' <summary>
    ''' UserPinInformation instance from the hws reference, also with no T-suffixed twin, and
    ''' created up front rather than on demand.
    ''' </summary>
    Friend userpininfo As New pr.gobierno.hacienda.hws.UserPinInformation
    ''' <summary>
    ''' Integer starting at 0. It is independent of tipoformaParaRecuperaT, so setting one does not
    ''' change the other.
    ''' </summary>
    Friend tipoformaParaRecupera As Integer = 0
    ''' <summary>
    ''' Instance of tribwxlb27c, created when the module initializes like the other New fields. Its
    ''' type is imported through the fenroria.tributa namespace.
    ''' </summary>
    Friend tributaservices As New tribwxlb27c
    ''' <summary>
    ''' A plain String starting empty, not a reader object, so it can hold text but offers no
    ''' file-reading members.
    ''' </summary>
    Friend fileReader As String = ""
    ''' <summary>
    ''' Boolean starting False, Friend so it is visible only inside this assembly.
    ''' </summary>
    Friend Verciongratis As Boolean = False
    '------------------------mas realesssssssssssssssssssssssssssssssss
    Public dd As New Classdatahandler
    ''' <summary>
    ''' Empty-string default, so concatenating or comparing it before the first assignment works on
    ''' a real string.
    ''' </summary>
    Public Eileconfirmacioerror As String = ""
    ''' <summary>
    ''' Initialized to "", like the field above, and shared by every caller in the process.
    ''' </summary>
    Public Eileconfirmacionnumcaptura As String = ""
    Public f1 As New Classfechas1
    ''' <summary>
    ''' This is the object whose trampa method both message routines call from their Catch blocks.
    ''' Because it is created at module initialization, those calls do not depend on prior setup.
    ''' </summary>
    Public cc As New Cautom
    ''' <summary>
    ''' Starts False. Like every module field it keeps its last value until reassigned.
    ''' </summary>
    Public versionpruevaHacienda As Boolean = False
    ''' <summary>
    ''' Dim at module level makes this field Private to the module. With no initializer it is
    ''' Nothing until assigned, and code outside ModuleEF cannot reach it.
    ''' </summary>
    Dim outxml As String
    Public dt As New Clasedata
    ''' <summary>
    ''' Created at module initialization and shared, so every user of this field works with the same
    ''' instance.
    ''' </summary>
    Public yuomemxf As New Class1enviadordataaaaaa
    ''' <summary>
    ''' Single shared Classpueblos_crimypat instance created when the module is first touched.
    ''' </summary>
    Public pueblos As New Classpueblos_crimypat
    ''' <summary>
    ''' Declared without New, so it is Nothing until something assigns it. Calling a member through
    ''' it before then throws NullReferenceException.
    ''' </summary>
    Public efs As Efiledataextra
    ''' <summary>
    ''' Starts empty. Public, so any code in the application can read or overwrite it.
    ''' </summary>
    Public TSoftwareIdm As String = ""
    ''' <summary>
    ''' Empty-string default, shared process-wide.
    ''' </summary>
    Public nombreprograma As String = ""
    ''' <summary>
    ''' Upper bound 152 like w2data and heading, giving 153 slots from index 0 to 152.
    ''' </summary>
    Public CompanyData(152) As String
    ''' <summary>
    ''' Declared without New, like efs, so it is Nothing until assigned, and member access before
    ''' then throws NullReferenceException.
    ''' </summary>
    Public cualific As ClassCualifica
    Public xL As New ClassXLMLcorp
    ''' <summary>
    ''' Starts empty and is Public, so every part of the program sees the same value once it is set.
    ''' </summary>
    Public Servidor As String = ""
    ''' <summary>
    ''' Friend, unlike the Public identity fields around it, so it is visible only inside this
    ''' assembly.
    ''' </summary>
    Friend Companyid As String = ""
    ''' <summary>
    ''' This field and the four after it start as empty strings and are Public. Anything assigned to
    ''' them can be read anywhere in the process.
    ''' </summary>
    Public TSoftwareVendorId As String = ""
    Public TSoftwareVendorPassword As String = ""
    Public TSoftwareCertificate As String = ""
    Public certificadossegIV As String = ""
    ''' <summary>
    ''' Empty-string default, shared across the application.
    ''' </summary>
    Public TFormVersion As String = ""
    '-------------------------------------------------------------------------------numero planyyyyyyyyyyyyyyyyyy
    Public TSoftwareVersion As String = ""
    ''' <summary>
    ''' Boolean starting False and shared by all callers.
    ''' </summary>
    Public Corta As Boolean = False
    ''' <summary>
    ''' Friend Integer starting at 0.
    ''' </summary>
    Friend plan9X As Integer = 0
    ''' <summary>
    ''' This line and the 29 after it are 30 separate Booleans, all explicitly False, declared in
    ''' the order A, A1, B, B2, B1 and so on rather than sorted. They are not an array, so resetting
    ''' them for a new return means assigning each field by name.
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
    ''' Last of the 30 Anejo flags. As a module field it keeps its value across returns unless
    ''' reassigned.
    ''' </summary>
    Public AnejoW2 As Boolean = False
    ''' <summary>
    ''' Starts False and, like the flags above, persists for the process lifetime until some code
    ''' assigns it.
    ''' </summary>
    Public botongenerarxlm As Boolean = False


End Module
End Namespace
