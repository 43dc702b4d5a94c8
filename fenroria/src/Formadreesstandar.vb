' Checks a postal address held in the shared heading array against the postal service's Verify
' API, and lets the user accept the standardized result. On load the current address is shown,
' then sent as an XML query string by AddressValidateRequest through GetDataFromSite into
' strResponse. interpretaxlm then parses that response into the adresss1, adresss2, ciudad,
' estado, zipp1 and zipp2 fields and shows them beside the original. Button2 writes those fields
' back into heading and saves a copy of selected heading slots, while Button1 skips saving. Both
' end in continua, which opens the next form and closes this one.
Imports System.Net

Namespace fenroria
Public Class Formadreesstandar

    ' The postal service's address API, from its setting (App.config).
    Private ReadOnly BaseURL As String = Global.My.MySettings.Default.ShippingAPI
    Private wsClient As New WebClient
    Public USPS_UserID As String = "YOUR_USPS_USER_ID"

    Dim errte As String = ""
    ''' <summary>
    ''' interpretaxlm fills these from the response and Button2 writes them back to heading.
    ''' adresss1 may also hold the text "ERROR DE CONECTIVIDAD", which Button2 treats as a failure
    ''' marker, or the text of an Error element.
    ''' </summary>
    Dim adresss1 As String = "", adresss2 As String = "", ciudad As String = "", estado As String = "", zipp1 As String = "", zipp2 As String = ""
    Dim strResponse As String = ""
    ''' <summary>
    ''' Downloads the response and turns each byte into one character through Chr, so bytes above
    ''' 127 map by the system code page. The text is appended to the strResponse field, which
    ''' interpretaxlm reads later. On any exception the function returns Nothing and sets the
    ''' connectivity marker in adresss1.
    ''' </summary>
    Private Function GetDataFromSite(ByVal USPS_Request As String) As String
        wsClient.BaseAddress = "http://www.taxfiler.example"
        Try
            Dim ResponseArray As Byte()
            ResponseArray = wsClient.DownloadData(USPS_Request)
            Dim byt As Byte
            For Each byt In ResponseArray
                strResponse = strResponse & Chr(byt)
            Next
            GetDataFromSite = strResponse
        Catch ex As Exception
            adresss1 = "ERROR DE CONECTIVIDAD"
        End Try
    End Function
    ''' <summary>
    ''' Reads the address from heading slots 4, 5, 76, 74, 6 and 83 into the request's Address1,
    ''' Address2, City, State, Zip5 and Zip4 elements. Each value passes through Codifica, so
    ''' characters such as &amp; or &lt; cannot break the XML or the query string. The load handler
    ''' ignores the return value and relies on strResponse instead.
    ''' </summary>
    Function AddressValidateRequest() As String
        Try
            Dim Address1, Address2, City, State, Zip5, Zip4 As String
            Address1 = heading(4)
            Address2 = heading(5)
            City = heading(76)
            State = heading(74)
            Zip5 = heading(6)
            Zip4 = heading(83)
            Dim url As String
            ' The whole XML request travels as the XML query parameter after API=Verify, with the
            ' user ID as an attribute of the root element.
            url = BaseURL & "?API=Verify&XML=<AddressValidateRequest USERID=""" & USPS_UserID & """>"
            url = url & "<Address ID=""0"">"
            url = url & "<Address1>" & Codifica(Address1) & "</Address1>"
            url = url & "<Address2>" & Codifica(Address2) & "</Address2>"
            url = url & "<City>" & Codifica(City) & "</City>"
            url = url & "<State>" & Codifica(State) & "</State>"
            url = url & "<Zip5>" & Codifica(Zip5) & "</Zip5>"
            url = url & "<Zip4>" & Codifica(Zip4) & "</Zip4>"
            url = url & "</Address></AddressValidateRequest>"
            AddressValidateRequest = GetDataFromSite(url)
        Catch ex As Exception
            MsgBox(ex.Message)
            adresss1 = "ERROR DE CONECTIVIDAD"
        End Try
    End Function

    Private Sub Formadreesstandar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The original address goes into TextBox12, TextBox13 and TextBox1, so it can be
            ' compared with the result that interpretaxlm puts in TextBox4, TextBox3 and TextBox2.
            TextBox12.Text = heading(4)
            TextBox13.Text = heading(5)
            TextBox1.Text = heading(76) & " " & heading(74) & " " & heading(6) & " " & heading(83)
            ' The request must run before interpretaxlm, which parses strResponse. If the download
            ' failed, parsing throws and interpretaxlm shows the connectivity marker instead.
            AddressValidateRequest()
            interpretaxlm()
        Catch ex As Exception
            MsgBox(ex.Message)
            adresss1 = "Captura data"
        End Try
    End Sub

    ''' <summary>
    ''' XML-escapes the value and then percent-encodes it, and Nothing becomes an empty string. For
    ''' example "A&amp;B" becomes "A&amp;amp;B" and then "A%26amp%3BB".
    ''' </summary>
    Private Function Codifica(ByVal valor As String) As String
        Return System.Uri.EscapeDataString(System.Security.SecurityElement.Escape(If(valor, "")))
    End Function

    ''' <summary>
    ''' Moves on without saving, so heading keeps the address as entered.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        continua()
    End Sub

    Private Sub interpretaxlm()
        Try
            Dim doc As New Xml.XmlDocument
            ' With no resolver set, the parser does not fetch external DTDs or entities referenced
            ' by the response.
            doc.XmlResolver = Nothing
            Dim reader As Xml.XmlTextReader
            doc.LoadXml(strResponse)
            ' The parsed response is written to a file named txmp in the current directory, then
            ' read back with a streaming reader. The file is overwritten on each run.
            doc.Save("txmp")
            reader = New Xml.XmlTextReader("txmp")
            reader.XmlResolver = Nothing
            Dim NodeType As Xml.XmlNodeType
            While reader.Read()
                NodeType = reader.NodeType
                If NodeType = Xml.XmlNodeType.Element Then
                    ' ReadString returns the element's text and moves the reader past it. Each
                    ' matching element overwrites its field, so if an element repeats, the last
                    ' one wins.
                    If reader.Name = "Address1" Then adresss1 = reader.ReadString
                    If reader.Name = "Address2" Then adresss2 = reader.ReadString
                    If reader.Name = "City" Then ciudad = reader.ReadString
                    If reader.Name = "State" Then estado = reader.ReadString
                    If reader.Name = "Zip5" Then zipp1 = reader.ReadString
                    If reader.Name = "Zip4" Then zipp2 = reader.ReadString
                    ' An Error element sets errte, which makes Button2 refuse to save. Its
                    ' Description text lands in adresss2 and so appears in TextBox3.
                    If reader.Name = "Error" Then
                        errte = "Error"
                        adresss1 = reader.ReadString
                    End If
                    If reader.Name = "Description" Then adresss2 = reader.ReadString
                ElseIf NodeType = Xml.XmlNodeType.Comment Then
                    If reader.Name = "Error" Then adresss1 = reader.ReadString
                    If reader.Name = "Description" Then adresss2 = reader.ReadString
                End If
            End While
            reader.Close()
            TextBox4.Text = adresss1
            TextBox3.Text = adresss2
            ' City, state and both ZIP parts are joined with spaces in one box, in the same layout
            ' as TextBox1.
            TextBox2.Text = ciudad & " " & estado & " " & zipp1 & " " & zipp2
        Catch ex As Exception
            adresss1 = "ERROR DE CONECTIVIDAD"
            TextBox4.Text = adresss1
        End Try
    End Sub

    Private Sub TextBox12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox12.TextChanged

    End Sub

    Private Sub TextBox13_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox13.TextChanged

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Saving happens only when the lookup worked. The connectivity marker or any Error element
        ' leaves heading untouched and only shows the message, and the form still moves on.
        If (adresss1 = "ERROR DE CONECTIVIDAD") OrElse errte <> "" Then
            TextBox4.Text = adresss1
        Else
            ' The standardized values replace the same heading slots they were read from, so
            ' heading(6) now holds the service's Zip5 and heading(83) its Zip4.
            heading(4) = adresss1
            heading(5) = adresss2
            heading(76) = ciudad
            heading(74) = estado
            heading(6) = zipp1
            heading(83) = zipp2
            ' data has 251 slots (0 to 250). Slots copied from heading keep their values and slots
            ' set to "" are cleared. Slots not listed here, such as 55 to 58, stay Nothing in the
            ' saved copy.
            Dim data(250) As String
            data(0) = ""
            data(1) = heading(1)
            data(2) = heading(2)
            data(3) = heading(3)
            data(4) = heading(4)
            data(5) = heading(5)
            data(6) = heading(6)
            data(7) = heading(7)
            data(8) = heading(8)
            data(9) = heading(9)
            data(10) = heading(10)
            data(11) = heading(11)
            data(12) = heading(12)
            data(13) = heading(13)
            data(14) = heading(14)
            data(15) = heading(15)
            data(16) = heading(16)
            data(17) = heading(17)
            data(18) = heading(18)
            data(19) = heading(19)
            data(20) = heading(20)
            data(21) = heading(21)
            data(22) = heading(22)
            data(23) = heading(23)
            data(24) = heading(24)
            data(25) = heading(25)
            data(26) = heading(26)
            data(27) = heading(27)
            data(28) = heading(28)
            data(29) = heading(29)
            data(30) = heading(30)
            data(31) = heading(31)
            data(32) = heading(32)
            data(33) = heading(33)
            data(34) = heading(34)
            data(35) = heading(35)
            data(36) = heading(36)
            data(37) = heading(37)
            data(38) = heading(38)
            data(39) = heading(39)
            data(40) = heading(40)
            data(41) = heading(41)
            data(42) = heading(42)
            data(43) = heading(43)
            data(44) = heading(44)
            data(45) = heading(45)
            data(46) = heading(46)
            data(47) = heading(47)
            data(48) = heading(48)
            data(49) = heading(49)
            data(50) = heading(50)
            data(51) = heading(51)
            data(52) = heading(52)
            data(53) = heading(53)
            data(54) = heading(54)
            data(59) = heading(59)
            data(60) = ""
            data(61) = ""
            data(62) = ""
            data(63) = ""
            data(64) = ""
            data(65) = ""
            data(66) = ""
            data(67) = ""
            data(68) = ""
            data(69) = heading(69)
            data(70) = ""
            data(71) = ""
            data(72) = ""
            data(73) = ""
            data(74) = heading(74)
            data(75) = heading(75)
            data(76) = heading(76)
            data(77) = heading(77)
            data(78) = heading(78)
            data(79) = heading(79)
            data(80) = heading(80)
            data(82) = heading(82)
            data(83) = heading(83)
            data(84) = heading(84)
            data(86) = heading(86)
            data(87) = heading(87)
            data(88) = heading(88)
            data(89) = heading(89)
            data(90) = heading(90)
            data(91) = heading(91)
            data(95) = heading(95)
            data(96) = heading(96)
            data(110) = heading(110)
            data(111) = heading(111)
            data(120) = heading(120)
            data(121) = heading(121)
            data(127) = heading(127)
            data(128) = ""
            data(129) = ""
            data(130) = heading(130)
            data(131) = ""
            data(132) = ""
            data(133) = ""
            data(134) = ""
            data(135) = ""
            data(136) = ""
            data(138) = heading(138)
            data(139) = heading(139)
            data(140) = heading(140)
            data(141) = heading(141)
            data(142) = heading(142)
            data(143) = heading(143)
            data(144) = heading(144)
            data(145) = heading(145)
            data(146) = heading(146)
            data(150) = heading(150)
            ' The copy is saved through cc to a file named from clienteauasarse plus "in.amf" on
            ' Servidor.
            cc.GuardadatabinI(data, clienteauasarse & "in.amf", Servidor)
        End If
        continua()
    End Sub

    ''' <summary>
    ''' Chooses the next form. When Queacerdespues is 14, Efile1 opens if datasalidasyactivadoLth is
    ''' true and Formavisoa opens otherwise; any other value opens Efile1. The new form shares this
    ''' form's MdiParent, and this form closes afterwards, even when an exception is caught.
    ''' </summary>
    Private Sub continua()
        Try
            If Queacerdespues = 14 Then
                If datasalidasyactivadoLth Then
                    Dim salidaproforma As New Efile1
                    salidaproforma.verciongratis = Verciongratis
                    salidaproforma.MdiParent = MdiParent
                    salidaproforma.Show()
                Else
                    Dim nuevopago As New Formavisoa
                    nuevopago.MdiParent = MdiParent
                    nuevopago.Show()
                End If
            Else
                Dim salidaproforma As New Efile1
                salidaproforma.verciongratis = Verciongratis
                salidaproforma.MdiParent = MdiParent
                salidaproforma.Show()
            End If
            Me.Close()
        Catch ex As Exception
            adresss1 = "ERROR DE CONECTIVIDAD"
            TextBox4.Text = adresss1
            Me.Close()
        End Try

    End Sub

End Class
End Namespace
