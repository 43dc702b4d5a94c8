' Signs in to the transaction web service with the user's stored credentials and, when the service
' accepts them, attaches the returned session details to every later call through
' WSProcessTransaction.
Namespace fenroria
Module ModuleIVU


    Function logea(ByVal heading() As String, ByVal ParamArray data() As String)
        Try
            TFormVersion = "ivu1"
            With Security
                .SoftwareName = "Selvalin - Individuo"
                .SoftwareVendorId = "YOUR_VENDOR_ID"
                .SoftwareVendorPassword = "YOUR_VENDOR_PASSWORD"
                .SoftwareCertificate = TSoftwareCertificate
                .SoftwareVersion = TSoftwareVersion
                .FormVersion = TFormVersion
                .UserId = efs.USUARIO
                .UserPassword = efs.PALABRA_CLAVE
            End With

            ' A ResponseCode of 0 means the login was accepted; any other code leaves the existing
            ' auth header as it was.
            ServiceTiket = WSProcessTransaction.Login(Security)

            If ServiceTiket.ResponseCode = 0 Then
                ObjAutHeader.SessionKey = ServiceTiket.SessionKey
                ObjAutHeader.SessionRole = ServiceTiket.SessionRole
                ObjAutHeader.UserName = ServiceTiket.UserName
                ObjAutHeader.UserType = ServiceTiket.UserType
                ' The header has to be filled before it is assigned, so the proxy sends this
                ' session's key and role with each request.
                WSProcessTransaction.AuthHeaderValue = ObjAutHeader


                codigoerr1(ServiceTiket.ResponseCode.ToString)
                ' UI Generic Code for Displaying the Transaction Response Message
                Return (True)
            Else
                ' Both branches report the code through codigoerr1 and return True, so the result
                ' only says whether an exception occurred.
                codigoerr1(ServiceTiket.ResponseCode.ToString)

            End If

            Return (True)

        Catch ex As Exception
            MsgBox(ex.Message, , "Selvalin.org ")

            Return (False)
        End Try
    End Function
End Module
End Namespace
