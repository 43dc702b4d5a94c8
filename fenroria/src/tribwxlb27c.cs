namespace fenroria {
    namespace localhost {
        using System.Diagnostics;
        using System.Xml.Serialization;
        using System;
        using System.Web.Services.Protocols;
        using System.Web.Services;
        
        
        [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")]
        [System.Diagnostics.DebuggerStepThroughAttribute()]
        [System.ComponentModel.DesignerCategoryAttribute("code")]
        [System.Web.Services.WebServiceBindingAttribute(Name="tribwxlb27cSoap", Namespace="http://203.0.113.10:300/")]
        public class tribwxlb27c : System.Web.Services.Protocols.SoapHttpClientProtocol {
            
            private System.Threading.SendOrPostCallback acountantinfOperationCompleted;
            
            private System.Threading.SendOrPostCallback enterdedragonOperationCompleted;
            
            private System.Threading.SendOrPostCallback enterdedragon18OperationCompleted;
            
            private System.Threading.SendOrPostCallback enterdedragon19OperationCompleted;
            
            private System.Threading.SendOrPostCallback stock2tango19OperationCompleted;
            
            private System.Threading.SendOrPostCallback stock2tangoOperationCompleted;
            
            private System.Threading.SendOrPostCallback stock2tangoDominaOperationCompleted;
            
            private System.Threading.SendOrPostCallback stock2tangoDomina19OperationCompleted;
            
            private System.Threading.SendOrPostCallback ppq226g34erdedragonOperationCompleted;
            
            private System.Threading.SendOrPostCallback ppq226g34erdedragon19OperationCompleted;
            
            private System.Threading.SendOrPostCallback activarprogramasf19OperationCompleted;
            
            private System.Threading.SendOrPostCallback activarprogramasfOperationCompleted;

            private System.Threading.SendOrPostCallback activarprogramasfDominaOperationCompleted;

            private System.Threading.SendOrPostCallback activarprogramasfDomina19OperationCompleted;

            private System.Threading.SendOrPostCallback activarfOperationCompleted;

            private System.Threading.SendOrPostCallback eerdedragondominaOperationCompleted;

            private System.Threading.SendOrPostCallback eerdedragondomina19OperationCompleted;

            private System.Threading.SendOrPostCallback UploadFileFstOperationCompleted;

            private System.Threading.SendOrPostCallback UploadFileFstCOperationCompleted;
            
            private System.Threading.SendOrPostCallback MetkillemallFastOperationCompleted;
            
            private bool useDefaultCredentialsSetExplicitly;
            
            public tribwxlb27c() {
                this.Url = global::fenroria.My.MySettings.Default.fenroria_localhost_tribwxlb27c;
                if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
                    this.UseDefaultCredentials = true;
                    this.useDefaultCredentialsSetExplicitly = false;
                }
                else {
                    this.useDefaultCredentialsSetExplicitly = true;
                }
            }
            
            public new string Url {
                get {
                    return base.Url;
                }
                set {
                    if ((((this.IsLocalFileSystemWebService(base.Url) == true) 
                                && (this.useDefaultCredentialsSetExplicitly == false)) 
                                && (this.IsLocalFileSystemWebService(value) == false))) {
                        base.UseDefaultCredentials = false;
                    }
                    base.Url = value;
                }
            }
            
            public new bool UseDefaultCredentials {
                get {
                    return base.UseDefaultCredentials;
                }
                set {
                    base.UseDefaultCredentials = value;
                    this.useDefaultCredentialsSetExplicitly = true;
                }
            }
            
            public event acountantinfCompletedEventHandler acountantinfCompleted;

            public event enterdedragonCompletedEventHandler enterdedragonCompleted;

            public event enterdedragon18CompletedEventHandler enterdedragon18Completed;

            public event enterdedragon19CompletedEventHandler enterdedragon19Completed;

            public event stock2tango19CompletedEventHandler stock2tango19Completed;

            public event stock2tangoCompletedEventHandler stock2tangoCompleted;

            public event stock2tangoDominaCompletedEventHandler stock2tangoDominaCompleted;

            public event stock2tangoDomina19CompletedEventHandler stock2tangoDomina19Completed;

            public event ppq226g34erdedragonCompletedEventHandler ppq226g34erdedragonCompleted;

            public event ppq226g34erdedragon19CompletedEventHandler ppq226g34erdedragon19Completed;

            public event activarprogramasf19CompletedEventHandler activarprogramasf19Completed;
            
            public event activarprogramasfCompletedEventHandler activarprogramasfCompleted;
            
            public event activarprogramasfDominaCompletedEventHandler activarprogramasfDominaCompleted;
            
            public event activarprogramasfDomina19CompletedEventHandler activarprogramasfDomina19Completed;
            
            public event activarfCompletedEventHandler activarfCompleted;
            
            public event eerdedragondominaCompletedEventHandler eerdedragondominaCompleted;
            
            public event eerdedragondomina19CompletedEventHandler eerdedragondomina19Completed;
            
            public event UploadFileFstCompletedEventHandler UploadFileFstCompleted;
            
            public event UploadFileFstCCompletedEventHandler UploadFileFstCCompleted;
            
            public event MetkillemallFastCompletedEventHandler MetkillemallFastCompleted;
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/acountantinf", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string[] acountantinf(string idem, string pass, string autoritysecur, string encriptionkey, string encriptlkey2) {
                object[] results = this.Invoke("acountantinf", new object[] {
                            idem,
                            pass,
                            autoritysecur,
                            encriptionkey,
                            encriptlkey2});
                return ((string[])(results[0]));
            }

            public void acountantinfAsync(string idem, string pass, string autoritysecur, string encriptionkey, string encriptlkey2) {
                this.acountantinfAsync(idem, pass, autoritysecur, encriptionkey, encriptlkey2, null);
            }
            
            public void acountantinfAsync(string idem, string pass, string autoritysecur, string encriptionkey, string encriptlkey2, object userState) {
                if ((this.acountantinfOperationCompleted == null)) {
                    this.acountantinfOperationCompleted = new System.Threading.SendOrPostCallback(this.OnacountantinfOperationCompleted);
                }
                this.InvokeAsync("acountantinf", new object[] {
                            idem,
                            pass,
                            autoritysecur,
                            encriptionkey,
                            encriptlkey2}, this.acountantinfOperationCompleted, userState);
            }
            
            private void OnacountantinfOperationCompleted(object arg) {
                if ((this.acountantinfCompleted != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.acountantinfCompleted(this, new acountantinfCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/enterdedragon", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string enterdedragon(string[] entrada) {
                object[] results = this.Invoke("enterdedragon", new object[] {
                            entrada});
                return ((string)(results[0]));
            }
            
            public void enterdedragonAsync(string[] entrada) {
                this.enterdedragonAsync(entrada, null);
            }
            
            public void enterdedragonAsync(string[] entrada, object userState) {
                if ((this.enterdedragonOperationCompleted == null)) {
                    this.enterdedragonOperationCompleted = new System.Threading.SendOrPostCallback(this.OnenterdedragonOperationCompleted);
                }
                this.InvokeAsync("enterdedragon", new object[] {
                            entrada}, this.enterdedragonOperationCompleted, userState);
            }
            
            private void OnenterdedragonOperationCompleted(object arg) {
                if ((this.enterdedragonCompleted != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.enterdedragonCompleted(this, new enterdedragonCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/enterdedragon18", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string enterdedragon18(string[] entrada) {
                object[] results = this.Invoke("enterdedragon18", new object[] {
                            entrada});
                return ((string)(results[0]));
            }
            
            public void enterdedragon18Async(string[] entrada) {
                this.enterdedragon18Async(entrada, null);
            }
            
            public void enterdedragon18Async(string[] entrada, object userState) {
                if ((this.enterdedragon18OperationCompleted == null)) {
                    this.enterdedragon18OperationCompleted = new System.Threading.SendOrPostCallback(this.Onenterdedragon18OperationCompleted);
                }
                this.InvokeAsync("enterdedragon18", new object[] {
                            entrada}, this.enterdedragon18OperationCompleted, userState);
            }
            
            private void Onenterdedragon18OperationCompleted(object arg) {
                if ((this.enterdedragon18Completed != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.enterdedragon18Completed(this, new enterdedragon18CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/enterdedragon19", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string enterdedragon19(string[] entrada) {
                object[] results = this.Invoke("enterdedragon19", new object[] {
                            entrada});
                return ((string)(results[0]));
            }
            
            public void enterdedragon19Async(string[] entrada) {
                this.enterdedragon19Async(entrada, null);
            }
            
            public void enterdedragon19Async(string[] entrada, object userState) {
                if ((this.enterdedragon19OperationCompleted == null)) {
                    this.enterdedragon19OperationCompleted = new System.Threading.SendOrPostCallback(this.Onenterdedragon19OperationCompleted);
                }
                this.InvokeAsync("enterdedragon19", new object[] {
                            entrada}, this.enterdedragon19OperationCompleted, userState);
            }
            
            private void Onenterdedragon19OperationCompleted(object arg) {
                if ((this.enterdedragon19Completed != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.enterdedragon19Completed(this, new enterdedragon19CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/stock2tango19", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string[] stock2tango19(string idtuacc, string ordernomber, string comspaasword, int tipo, string fechatran, string emailorden) {
                object[] results = this.Invoke("stock2tango19", new object[] {
                            idtuacc,
                            ordernomber,
                            comspaasword,
                            tipo,
                            fechatran,
                            emailorden});
                return ((string[])(results[0]));
            }
            
            public void stock2tango19Async(string idtuacc, string ordernomber, string comspaasword, int tipo, string fechatran, string emailorden) {
                this.stock2tango19Async(idtuacc, ordernomber, comspaasword, tipo, fechatran, emailorden, null);
            }
            
            public void stock2tango19Async(string idtuacc, string ordernomber, string comspaasword, int tipo, string fechatran, string emailorden, object userState) {
                if ((this.stock2tango19OperationCompleted == null)) {
                    this.stock2tango19OperationCompleted = new System.Threading.SendOrPostCallback(this.Onstock2tango19OperationCompleted);
                }
                this.InvokeAsync("stock2tango19", new object[] {
                            idtuacc,
                            ordernomber,
                            comspaasword,
                            tipo,
                            fechatran,
                            emailorden}, this.stock2tango19OperationCompleted, userState);
            }
            
            private void Onstock2tango19OperationCompleted(object arg) {
                if ((this.stock2tango19Completed != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.stock2tango19Completed(this, new stock2tango19CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/stock2tango", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string[] stock2tango(string idtuacc, string ordernomber, string comspaasword, int tipo, string fechatran, string emailorden) {
                object[] results = this.Invoke("stock2tango", new object[] {
                            idtuacc,
                            ordernomber,
                            comspaasword,
                            tipo,
                            fechatran,
                            emailorden});
                return ((string[])(results[0]));
            }
            
            public void stock2tangoAsync(string idtuacc, string ordernomber, string comspaasword, int tipo, string fechatran, string emailorden) {
                this.stock2tangoAsync(idtuacc, ordernomber, comspaasword, tipo, fechatran, emailorden, null);
            }
            
            public void stock2tangoAsync(string idtuacc, string ordernomber, string comspaasword, int tipo, string fechatran, string emailorden, object userState) {
                if ((this.stock2tangoOperationCompleted == null)) {
                    this.stock2tangoOperationCompleted = new System.Threading.SendOrPostCallback(this.Onstock2tangoOperationCompleted);
                }
                this.InvokeAsync("stock2tango", new object[] {
                            idtuacc,
                            ordernomber,
                            comspaasword,
                            tipo,
                            fechatran,
                            emailorden}, this.stock2tangoOperationCompleted, userState);
            }
            
            private void Onstock2tangoOperationCompleted(object arg) {
                if ((this.stock2tangoCompleted != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.stock2tangoCompleted(this, new stock2tangoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/stock2tangoDomina", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string[] stock2tangoDomina(string idtuacc, string ordernomber, string comspaasword, int tipo, string fechatran, string emailorden) {
                object[] results = this.Invoke("stock2tangoDomina", new object[] {
                            idtuacc,
                            ordernomber,
                            comspaasword,
                            tipo,
                            fechatran,
                            emailorden});
                return ((string[])(results[0]));
            }
            
            public void stock2tangoDominaAsync(string idtuacc, string ordernomber, string comspaasword, int tipo, string fechatran, string emailorden) {
                this.stock2tangoDominaAsync(idtuacc, ordernomber, comspaasword, tipo, fechatran, emailorden, null);
            }
            
            public void stock2tangoDominaAsync(string idtuacc, string ordernomber, string comspaasword, int tipo, string fechatran, string emailorden, object userState) {
                if ((this.stock2tangoDominaOperationCompleted == null)) {
                    this.stock2tangoDominaOperationCompleted = new System.Threading.SendOrPostCallback(this.Onstock2tangoDominaOperationCompleted);
                }
                this.InvokeAsync("stock2tangoDomina", new object[] {
                            idtuacc,
                            ordernomber,
                            comspaasword,
                            tipo,
                            fechatran,
                            emailorden}, this.stock2tangoDominaOperationCompleted, userState);
            }
            
            private void Onstock2tangoDominaOperationCompleted(object arg) {
                if ((this.stock2tangoDominaCompleted != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.stock2tangoDominaCompleted(this, new stock2tangoDominaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/stock2tangoDomina19", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string[] stock2tangoDomina19(string idtuacc, string ordernomber, string comspaasword, int tipo, string fechatran, string emailorden) {
                object[] results = this.Invoke("stock2tangoDomina19", new object[] {
                            idtuacc,
                            ordernomber,
                            comspaasword,
                            tipo,
                            fechatran,
                            emailorden});
                return ((string[])(results[0]));
            }
            
            public void stock2tangoDomina19Async(string idtuacc, string ordernomber, string comspaasword, int tipo, string fechatran, string emailorden) {
                this.stock2tangoDomina19Async(idtuacc, ordernomber, comspaasword, tipo, fechatran, emailorden, null);
            }
            
            public void stock2tangoDomina19Async(string idtuacc, string ordernomber, string comspaasword, int tipo, string fechatran, string emailorden, object userState) {
                if ((this.stock2tangoDomina19OperationCompleted == null)) {
                    this.stock2tangoDomina19OperationCompleted = new System.Threading.SendOrPostCallback(this.Onstock2tangoDomina19OperationCompleted);
                }
                this.InvokeAsync("stock2tangoDomina19", new object[] {
                            idtuacc,
                            ordernomber,
                            comspaasword,
                            tipo,
                            fechatran,
                            emailorden}, this.stock2tangoDomina19OperationCompleted, userState);
            }
            
            private void Onstock2tangoDomina19OperationCompleted(object arg) {
                if ((this.stock2tangoDomina19Completed != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.stock2tangoDomina19Completed(this, new stock2tangoDomina19CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/ppq226g34erdedragon", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string[] ppq226g34erdedragon(string[] entrada) {
                object[] results = this.Invoke("ppq226g34erdedragon", new object[] {
                            entrada});
                return ((string[])(results[0]));
            }
            
            public void ppq226g34erdedragonAsync(string[] entrada) {
                this.ppq226g34erdedragonAsync(entrada, null);
            }
            
            public void ppq226g34erdedragonAsync(string[] entrada, object userState) {
                if ((this.ppq226g34erdedragonOperationCompleted == null)) {
                    this.ppq226g34erdedragonOperationCompleted = new System.Threading.SendOrPostCallback(this.Onppq226g34erdedragonOperationCompleted);
                }
                this.InvokeAsync("ppq226g34erdedragon", new object[] {
                            entrada}, this.ppq226g34erdedragonOperationCompleted, userState);
            }
            
            private void Onppq226g34erdedragonOperationCompleted(object arg) {
                if ((this.ppq226g34erdedragonCompleted != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.ppq226g34erdedragonCompleted(this, new ppq226g34erdedragonCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/ppq226g34erdedragon19", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string[] ppq226g34erdedragon19(string[] entrada) {
                object[] results = this.Invoke("ppq226g34erdedragon19", new object[] {
                            entrada});
                return ((string[])(results[0]));
            }
            
            public void ppq226g34erdedragon19Async(string[] entrada) {
                this.ppq226g34erdedragon19Async(entrada, null);
            }
            
            public void ppq226g34erdedragon19Async(string[] entrada, object userState) {
                if ((this.ppq226g34erdedragon19OperationCompleted == null)) {
                    this.ppq226g34erdedragon19OperationCompleted = new System.Threading.SendOrPostCallback(this.Onppq226g34erdedragon19OperationCompleted);
                }
                this.InvokeAsync("ppq226g34erdedragon19", new object[] {
                            entrada}, this.ppq226g34erdedragon19OperationCompleted, userState);
            }
            
            private void Onppq226g34erdedragon19OperationCompleted(object arg) {
                if ((this.ppq226g34erdedragon19Completed != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.ppq226g34erdedragon19Completed(this, new ppq226g34erdedragon19CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }

            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/activarprogramasf19", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string activarprogramasf19(string Numroseriemaquina, string numeroconf, string tipo1ind_2corp_3domi, string encriptionkey, string encriptlkey2, string ano) {
                object[] results = this.Invoke("activarprogramasf19", new object[] {
                            Numroseriemaquina,
                            numeroconf,
                            tipo1ind_2corp_3domi,
                            encriptionkey,
                            encriptlkey2,
                            ano});
                return ((string)(results[0]));
            }
            
            public void activarprogramasf19Async(string Numroseriemaquina, string numeroconf, string tipo1ind_2corp_3domi, string encriptionkey, string encriptlkey2, string ano) {
                this.activarprogramasf19Async(Numroseriemaquina, numeroconf, tipo1ind_2corp_3domi, encriptionkey, encriptlkey2, ano, null);
            }
            
            public void activarprogramasf19Async(string Numroseriemaquina, string numeroconf, string tipo1ind_2corp_3domi, string encriptionkey, string encriptlkey2, string ano, object userState) {
                if ((this.activarprogramasf19OperationCompleted == null)) {
                    this.activarprogramasf19OperationCompleted = new System.Threading.SendOrPostCallback(this.Onactivarprogramasf19OperationCompleted);
                }
                this.InvokeAsync("activarprogramasf19", new object[] {
                            Numroseriemaquina,
                            numeroconf,
                            tipo1ind_2corp_3domi,
                            encriptionkey,
                            encriptlkey2,
                            ano}, this.activarprogramasf19OperationCompleted, userState);
            }
            
            private void Onactivarprogramasf19OperationCompleted(object arg) {
                if ((this.activarprogramasf19Completed != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.activarprogramasf19Completed(this, new activarprogramasf19CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/activarprogramasf", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string activarprogramasf(string Numroseriemaquina, string numeroconf, string tipo1ind_2corp_3domi, string encriptionkey, string encriptlkey2, string ano) {
                object[] results = this.Invoke("activarprogramasf", new object[] {
                            Numroseriemaquina,
                            numeroconf,
                            tipo1ind_2corp_3domi,
                            encriptionkey,
                            encriptlkey2,
                            ano});
                return ((string)(results[0]));
            }
            
            public void activarprogramasfAsync(string Numroseriemaquina, string numeroconf, string tipo1ind_2corp_3domi, string encriptionkey, string encriptlkey2, string ano) {
                this.activarprogramasfAsync(Numroseriemaquina, numeroconf, tipo1ind_2corp_3domi, encriptionkey, encriptlkey2, ano, null);
            }
            
            public void activarprogramasfAsync(string Numroseriemaquina, string numeroconf, string tipo1ind_2corp_3domi, string encriptionkey, string encriptlkey2, string ano, object userState) {
                if ((this.activarprogramasfOperationCompleted == null)) {
                    this.activarprogramasfOperationCompleted = new System.Threading.SendOrPostCallback(this.OnactivarprogramasfOperationCompleted);
                }
                this.InvokeAsync("activarprogramasf", new object[] {
                            Numroseriemaquina,
                            numeroconf,
                            tipo1ind_2corp_3domi,
                            encriptionkey,
                            encriptlkey2,
                            ano}, this.activarprogramasfOperationCompleted, userState);
            }
            
            private void OnactivarprogramasfOperationCompleted(object arg) {
                if ((this.activarprogramasfCompleted != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.activarprogramasfCompleted(this, new activarprogramasfCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/activarprogramasfDomina", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string activarprogramasfDomina(string Numroseriemaquina, string numeroconf, string tipo1ind_2corp_3domi, string encriptionkey, string encriptlkey2, string ano) {
                object[] results = this.Invoke("activarprogramasfDomina", new object[] {
                            Numroseriemaquina,
                            numeroconf,
                            tipo1ind_2corp_3domi,
                            encriptionkey,
                            encriptlkey2,
                            ano});
                return ((string)(results[0]));
            }
            
            public void activarprogramasfDominaAsync(string Numroseriemaquina, string numeroconf, string tipo1ind_2corp_3domi, string encriptionkey, string encriptlkey2, string ano) {
                this.activarprogramasfDominaAsync(Numroseriemaquina, numeroconf, tipo1ind_2corp_3domi, encriptionkey, encriptlkey2, ano, null);
            }
            
            public void activarprogramasfDominaAsync(string Numroseriemaquina, string numeroconf, string tipo1ind_2corp_3domi, string encriptionkey, string encriptlkey2, string ano, object userState) {
                if ((this.activarprogramasfDominaOperationCompleted == null)) {
                    this.activarprogramasfDominaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnactivarprogramasfDominaOperationCompleted);
                }
                this.InvokeAsync("activarprogramasfDomina", new object[] {
                            Numroseriemaquina,
                            numeroconf,
                            tipo1ind_2corp_3domi,
                            encriptionkey,
                            encriptlkey2,
                            ano}, this.activarprogramasfDominaOperationCompleted, userState);
            }
            
            private void OnactivarprogramasfDominaOperationCompleted(object arg) {
                if ((this.activarprogramasfDominaCompleted != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.activarprogramasfDominaCompleted(this, new activarprogramasfDominaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/activarprogramasfDomina19", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string activarprogramasfDomina19(string Numroseriemaquina, string numeroconf, string tipo1ind_2corp_3domi, string encriptionkey, string encriptlkey2, string ano) {
                object[] results = this.Invoke("activarprogramasfDomina19", new object[] {
                            Numroseriemaquina,
                            numeroconf,
                            tipo1ind_2corp_3domi,
                            encriptionkey,
                            encriptlkey2,
                            ano});
                return ((string)(results[0]));
            }
            
            public void activarprogramasfDomina19Async(string Numroseriemaquina, string numeroconf, string tipo1ind_2corp_3domi, string encriptionkey, string encriptlkey2, string ano) {
                this.activarprogramasfDomina19Async(Numroseriemaquina, numeroconf, tipo1ind_2corp_3domi, encriptionkey, encriptlkey2, ano, null);
            }
            
            public void activarprogramasfDomina19Async(string Numroseriemaquina, string numeroconf, string tipo1ind_2corp_3domi, string encriptionkey, string encriptlkey2, string ano, object userState) {
                if ((this.activarprogramasfDomina19OperationCompleted == null)) {
                    this.activarprogramasfDomina19OperationCompleted = new System.Threading.SendOrPostCallback(this.OnactivarprogramasfDomina19OperationCompleted);
                }
                this.InvokeAsync("activarprogramasfDomina19", new object[] {
                            Numroseriemaquina,
                            numeroconf,
                            tipo1ind_2corp_3domi,
                            encriptionkey,
                            encriptlkey2,
                            ano}, this.activarprogramasfDomina19OperationCompleted, userState);
            }
            
            private void OnactivarprogramasfDomina19OperationCompleted(object arg) {
                if ((this.activarprogramasfDomina19Completed != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.activarprogramasfDomina19Completed(this, new activarprogramasfDomina19CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/activarf", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string activarf(string Numroseriemaquina, string iddelrecordEmail, string tipo1ind_2corp_3domi, string encriptionkey, string encriptlkey2, string ano) {
                object[] results = this.Invoke("activarf", new object[] {
                            Numroseriemaquina,
                            iddelrecordEmail,
                            tipo1ind_2corp_3domi,
                            encriptionkey,
                            encriptlkey2,
                            ano});
                return ((string)(results[0]));
            }
            
            public void activarfAsync(string Numroseriemaquina, string iddelrecordEmail, string tipo1ind_2corp_3domi, string encriptionkey, string encriptlkey2, string ano) {
                this.activarfAsync(Numroseriemaquina, iddelrecordEmail, tipo1ind_2corp_3domi, encriptionkey, encriptlkey2, ano, null);
            }
            
            public void activarfAsync(string Numroseriemaquina, string iddelrecordEmail, string tipo1ind_2corp_3domi, string encriptionkey, string encriptlkey2, string ano, object userState) {
                if ((this.activarfOperationCompleted == null)) {
                    this.activarfOperationCompleted = new System.Threading.SendOrPostCallback(this.OnactivarfOperationCompleted);
                }
                this.InvokeAsync("activarf", new object[] {
                            Numroseriemaquina,
                            iddelrecordEmail,
                            tipo1ind_2corp_3domi,
                            encriptionkey,
                            encriptlkey2,
                            ano}, this.activarfOperationCompleted, userState);
            }
            
            private void OnactivarfOperationCompleted(object arg) {
                if ((this.activarfCompleted != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.activarfCompleted(this, new activarfCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/eerdedragondomina", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string[] eerdedragondomina(string[] entrada) {
                object[] results = this.Invoke("eerdedragondomina", new object[] {
                            entrada});
                return ((string[])(results[0]));
            }
            
            public void eerdedragondominaAsync(string[] entrada) {
                this.eerdedragondominaAsync(entrada, null);
            }
            
            public void eerdedragondominaAsync(string[] entrada, object userState) {
                if ((this.eerdedragondominaOperationCompleted == null)) {
                    this.eerdedragondominaOperationCompleted = new System.Threading.SendOrPostCallback(this.OneerdedragondominaOperationCompleted);
                }
                this.InvokeAsync("eerdedragondomina", new object[] {
                            entrada}, this.eerdedragondominaOperationCompleted, userState);
            }
            
            private void OneerdedragondominaOperationCompleted(object arg) {
                if ((this.eerdedragondominaCompleted != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.eerdedragondominaCompleted(this, new eerdedragondominaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/eerdedragondomina19", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string[] eerdedragondomina19(string[] entrada) {
                object[] results = this.Invoke("eerdedragondomina19", new object[] {
                            entrada});
                return ((string[])(results[0]));
            }
            
            public void eerdedragondomina19Async(string[] entrada) {
                this.eerdedragondomina19Async(entrada, null);
            }
            
            public void eerdedragondomina19Async(string[] entrada, object userState) {
                if ((this.eerdedragondomina19OperationCompleted == null)) {
                    this.eerdedragondomina19OperationCompleted = new System.Threading.SendOrPostCallback(this.Oneerdedragondomina19OperationCompleted);
                }
                this.InvokeAsync("eerdedragondomina19", new object[] {
                            entrada}, this.eerdedragondomina19OperationCompleted, userState);
            }
            
            private void Oneerdedragondomina19OperationCompleted(object arg) {
                if ((this.eerdedragondomina19Completed != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.eerdedragondomina19Completed(this, new eerdedragondomina19CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/UploadFileFst", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string[] UploadFileFst(string fileName, string contentType, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] byte[] bytes, string pass, bool profes) {
                object[] results = this.Invoke("UploadFileFst", new object[] {
                            fileName,
                            contentType,
                            bytes,
                            pass,
                            profes});
                return ((string[])(results[0]));
            }
            
            public void UploadFileFstAsync(string fileName, string contentType, byte[] bytes, string pass, bool profes) {
                this.UploadFileFstAsync(fileName, contentType, bytes, pass, profes, null);
            }
            
            public void UploadFileFstAsync(string fileName, string contentType, byte[] bytes, string pass, bool profes, object userState) {
                if ((this.UploadFileFstOperationCompleted == null)) {
                    this.UploadFileFstOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUploadFileFstOperationCompleted);
                }
                this.InvokeAsync("UploadFileFst", new object[] {
                            fileName,
                            contentType,
                            bytes,
                            pass,
                            profes}, this.UploadFileFstOperationCompleted, userState);
            }
            
            private void OnUploadFileFstOperationCompleted(object arg) {
                if ((this.UploadFileFstCompleted != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.UploadFileFstCompleted(this, new UploadFileFstCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/UploadFileFstC", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string[] UploadFileFstC(string fileName, string contentType, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] byte[] bytes, string pass, bool profes, string xlmutf8) {
                object[] results = this.Invoke("UploadFileFstC", new object[] {
                            fileName,
                            contentType,
                            bytes,
                            pass,
                            profes,
                            xlmutf8});
                return ((string[])(results[0]));
            }
            
            public void UploadFileFstCAsync(string fileName, string contentType, byte[] bytes, string pass, bool profes, string xlmutf8) {
                this.UploadFileFstCAsync(fileName, contentType, bytes, pass, profes, xlmutf8, null);
            }
            
            public void UploadFileFstCAsync(string fileName, string contentType, byte[] bytes, string pass, bool profes, string xlmutf8, object userState) {
                if ((this.UploadFileFstCOperationCompleted == null)) {
                    this.UploadFileFstCOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUploadFileFstCOperationCompleted);
                }
                this.InvokeAsync("UploadFileFstC", new object[] {
                            fileName,
                            contentType,
                            bytes,
                            pass,
                            profes,
                            xlmutf8}, this.UploadFileFstCOperationCompleted, userState);
            }
            
            private void OnUploadFileFstCOperationCompleted(object arg) {
                if ((this.UploadFileFstCCompleted != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.UploadFileFstCCompleted(this, new UploadFileFstCCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://203.0.113.10:300/MetkillemallFast", RequestNamespace="http://203.0.113.10:300/", ResponseNamespace="http://203.0.113.10:300/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
            public string[] MetkillemallFast(string returnid, string pass) {
                object[] results = this.Invoke("MetkillemallFast", new object[] {
                            returnid,
                            pass});
                return ((string[])(results[0]));
            }
            
            public void MetkillemallFastAsync(string returnid, string pass) {
                this.MetkillemallFastAsync(returnid, pass, null);
            }
            
            public void MetkillemallFastAsync(string returnid, string pass, object userState) {
                if ((this.MetkillemallFastOperationCompleted == null)) {
                    this.MetkillemallFastOperationCompleted = new System.Threading.SendOrPostCallback(this.OnMetkillemallFastOperationCompleted);
                }
                this.InvokeAsync("MetkillemallFast", new object[] {
                            returnid,
                            pass}, this.MetkillemallFastOperationCompleted, userState);
            }
            
            private void OnMetkillemallFastOperationCompleted(object arg) {
                if ((this.MetkillemallFastCompleted != null)) {
                    System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                    this.MetkillemallFastCompleted(this, new MetkillemallFastCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
                }
            }
            
            public new void CancelAsync(object userState) {
                base.CancelAsync(userState);
            }
            
            private bool IsLocalFileSystemWebService(string url) {
                if (((url == null) 
                            || (url == string.Empty))) {
                    return false;
                }
                System.Uri wsUri = new System.Uri(url);
                if (((wsUri.Port >= 1024) 
                            && (string.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) == 0))) {
                    return true;
                }
                return false;
            }
        }
    }
}
