namespace com_solvonixwww {
    using System.Diagnostics;
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    using System;
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name = "SessionServerSoap", Namespace = "http://www.solvonix.com/service/sessionServer/")]
    public class SessionServer : System.Web.Services.Protocols.SoapHttpClientProtocol {
        private System.Threading.SendOrPostCallback SessionListOperationCompleted;
        private System.Threading.SendOrPostCallback SessionListBetaOperationCompleted;
        private System.Threading.SendOrPostCallback SessionResultsOperationCompleted;
        private System.Threading.SendOrPostCallback ResultsListOperationCompleted;
        private System.Threading.SendOrPostCallback ErrorTestOperationCompleted;
        private System.Threading.SendOrPostCallback fullSessionListOperationCompleted;
        private System.Threading.SendOrPostCallback fullSessionListBetaOperationCompleted;
        private System.Threading.SendOrPostCallback ServerTimeOperationCompleted;
        private System.Threading.SendOrPostCallback UserUpdateOperationCompleted;
        private System.Threading.SendOrPostCallback RowerUpdateOperationCompleted;
        private System.Threading.SendOrPostCallback RowerProfileCreateOperationCompleted;
        private System.Threading.SendOrPostCallback CallSessionServerOperationCompleted;
        private System.Threading.SendOrPostCallback ServerURLOperationCompleted;
        private System.Threading.SendOrPostCallback SessionServerUpOperationCompleted;
        private System.Threading.SendOrPostCallback BoatListOperationCompleted;
        private System.Threading.SendOrPostCallback CheckInOperationCompleted;
        private System.Threading.SendOrPostCallback CheckIn2OperationCompleted;
        private System.Threading.SendOrPostCallback CheckOutOperationCompleted;
        private System.Threading.SendOrPostCallback sessionStartOperationCompleted;
        private System.Threading.SendOrPostCallback sessionStatusOperationCompleted;
        private System.Threading.SendOrPostCallback StateOperationCompleted;
        private System.Threading.SendOrPostCallback CreateQuickSessionOperationCompleted;
        private System.Threading.SendOrPostCallback CreateQuickSessionBetaOperationCompleted;
        private System.Threading.SendOrPostCallback rowerSearchOperationCompleted;
        private System.Threading.SendOrPostCallback registerRowerOperationCompleted;
        private System.Threading.SendOrPostCallback registerParticipantOperationCompleted;
        private System.Threading.SendOrPostCallback SessionSaveOperationCompleted;
        private System.Threading.SendOrPostCallback SessionSaveBetaOperationCompleted;
        private System.Threading.SendOrPostCallback SessionResultSaveOperationCompleted;
        private System.Threading.SendOrPostCallback SessionGetOperationCompleted;
        private System.Threading.SendOrPostCallback SendMessageOperationCompleted;
        public SessionServer() {
            this.Url = "http://v2.solvonix.com/sessionserverv2.asmx";
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/SessionList", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public InternetSession[] SessionList(string SerialNo, int UserId) {
            object[] results = this.Invoke("SessionList", new object[] {
                        SerialNo,
                        UserId});
            return ((InternetSession[])(results[0]));
        }

        public System.IAsyncResult BeginSessionList(string SerialNo, int UserId, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SessionList", new object[] {
                        SerialNo,
                        UserId}, callback, asyncState);
        }

        public InternetSession[] EndSessionList(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((InternetSession[])(results[0]));
        }

        public void SessionListAsync(string SerialNo, int UserId, object userState) {
            if ((this.SessionListOperationCompleted == null)) {
                this.SessionListOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSessionListOperationCompleted);
            }
            this.InvokeAsync("SessionList", new object[] {
                        SerialNo,
                        UserId}, this.SessionListOperationCompleted, userState);
        }

        public void SessionListAsync(string SerialNo, int UserId) {
            this.SessionListAsync(SerialNo, UserId, null);
        }

        private void OnSessionListOperationCompleted(object arg) {
            if ((this.SessionListCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SessionListCompleted(this, new SessionListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/SessionListBeta", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public InternetSession[] SessionListBeta(string SerialNo, int UserId) {
            object[] results = this.Invoke("SessionListBeta", new object[] {
                        SerialNo,
                        UserId});
            return ((InternetSession[])(results[0]));
        }

        public System.IAsyncResult BeginSessionListBeta(string SerialNo, int UserId, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SessionListBeta", new object[] {
                        SerialNo,
                        UserId}, callback, asyncState);
        }

        public InternetSession[] EndSessionListBeta(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((InternetSession[])(results[0]));
        }

        public void SessionListBetaAsync(string SerialNo, int UserId, object userState) {
            if ((this.SessionListBetaOperationCompleted == null)) {
                this.SessionListBetaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSessionListBetaOperationCompleted);
            }
            this.InvokeAsync("SessionListBeta", new object[] {
                        SerialNo,
                        UserId}, this.SessionListBetaOperationCompleted, userState);
        }

        public void SessionListBetaAsync(string SerialNo, int UserId) {
            this.SessionListBetaAsync(SerialNo, UserId, null);
        }

        private void OnSessionListBetaOperationCompleted(object arg) {
            if ((this.SessionListBetaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SessionListBetaCompleted(this, new SessionListBetaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/SessionResults", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public internetSessionResult[] SessionResults(string version, int SessionId) {
            object[] results = this.Invoke("SessionResults", new object[] {
                        version,
                        SessionId});
            return ((internetSessionResult[])(results[0]));
        }

        public System.IAsyncResult BeginSessionResults(string version, int SessionId, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SessionResults", new object[] {
                        version,
                        SessionId}, callback, asyncState);
        }

        public internetSessionResult[] EndSessionResults(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((internetSessionResult[])(results[0]));
        }

        public void SessionResultsAsync(string version, int SessionId, object userState) {
            if ((this.SessionResultsOperationCompleted == null)) {
                this.SessionResultsOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSessionResultsOperationCompleted);
            }
            this.InvokeAsync("SessionResults", new object[] {
                        version,
                        SessionId}, this.SessionResultsOperationCompleted, userState);
        }

        public void SessionResultsAsync(string version, int SessionId) {
            this.SessionResultsAsync(version, SessionId, null);
        }

        private void OnSessionResultsOperationCompleted(object arg) {
            if ((this.SessionResultsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SessionResultsCompleted(this, new SessionResultsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/ResultsList", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public InternetSession[] ResultsList(string version) {
            object[] results = this.Invoke("ResultsList", new object[] {
                        version});
            return ((InternetSession[])(results[0]));
        }

        public System.IAsyncResult BeginResultsList(string version, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("ResultsList", new object[] {
                        version}, callback, asyncState);
        }

        public InternetSession[] EndResultsList(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((InternetSession[])(results[0]));
        }

        public void ResultsListAsync(string version, object userState) {
            if ((this.ResultsListOperationCompleted == null)) {
                this.ResultsListOperationCompleted = new System.Threading.SendOrPostCallback(this.OnResultsListOperationCompleted);
            }
            this.InvokeAsync("ResultsList", new object[] {
                        version}, this.ResultsListOperationCompleted, userState);
        }

        public void ResultsListAsync(string version) {
            this.ResultsListAsync(version, null);
        }

        private void OnResultsListOperationCompleted(object arg) {
            if ((this.ResultsListCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.ResultsListCompleted(this, new ResultsListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        public System.IAsyncResult BeginErrorTest(System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("ErrorTest", new object[0], callback, asyncState);
        }

        public void ErrorTestAsync(object userState) {
            if ((this.ErrorTestOperationCompleted == null)) {
                this.ErrorTestOperationCompleted = new System.Threading.SendOrPostCallback(this.OnErrorTestOperationCompleted);
            }
            this.InvokeAsync("ErrorTest", new object[0], this.ErrorTestOperationCompleted, userState);
        }

        public void ErrorTestAsync() {
            this.ErrorTestAsync(null);
        }

        private void OnErrorTestOperationCompleted(object arg) {
            if ((this.ErrorTestCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.ErrorTestCompleted(this, new ErrorTestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/fullSessionList", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public InternetSession[] fullSessionList(string version, string SerialNo, int UserId) {
            object[] results = this.Invoke("fullSessionList", new object[] {
                        version,
                        SerialNo,
                        UserId});
            return ((InternetSession[])(results[0]));
        }

        public System.IAsyncResult BeginfullSessionList(string version, string SerialNo, int UserId, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("fullSessionList", new object[] {
                        version,
                        SerialNo,
                        UserId}, callback, asyncState);
        }

        public InternetSession[] EndfullSessionList(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((InternetSession[])(results[0]));
        }

        public void fullSessionListAsync(string version, string SerialNo, int UserId, object userState) {
            if ((this.fullSessionListOperationCompleted == null)) {
                this.fullSessionListOperationCompleted = new System.Threading.SendOrPostCallback(this.OnfullSessionListOperationCompleted);
            }
            this.InvokeAsync("fullSessionList", new object[] {
                        version,
                        SerialNo,
                        UserId}, this.fullSessionListOperationCompleted, userState);
        }

        public void fullSessionListAsync(string version, string SerialNo, int UserId) {
            this.fullSessionListAsync(version, SerialNo, UserId, null);
        }

        private void OnfullSessionListOperationCompleted(object arg) {
            if ((this.fullSessionListCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.fullSessionListCompleted(this, new fullSessionListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/fullSessionListBeta", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public InternetSession[] fullSessionListBeta(string version, string SerialNo, int UserId) {
            object[] results = this.Invoke("fullSessionListBeta", new object[] {
                        version,
                        SerialNo,
                        UserId});
            return ((InternetSession[])(results[0]));
        }

        public System.IAsyncResult BeginfullSessionListBeta(string version, string SerialNo, int UserId, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("fullSessionListBeta", new object[] {
                        version,
                        SerialNo,
                        UserId}, callback, asyncState);
        }

        public InternetSession[] EndfullSessionListBeta(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((InternetSession[])(results[0]));
        }

        public void fullSessionListBetaAsync(string version, string SerialNo, int UserId, object userState) {
            if ((this.fullSessionListBetaOperationCompleted == null)) {
                this.fullSessionListBetaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnfullSessionListBetaOperationCompleted);
            }
            this.InvokeAsync("fullSessionListBeta", new object[] {
                        version,
                        SerialNo,
                        UserId}, this.fullSessionListBetaOperationCompleted, userState);
        }

        public void fullSessionListBetaAsync(string version, string SerialNo, int UserId) {
            this.fullSessionListBetaAsync(version, SerialNo, UserId, null);
        }

        private void OnfullSessionListBetaOperationCompleted(object arg) {
            if ((this.fullSessionListBetaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.fullSessionListBetaCompleted(this, new fullSessionListBetaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        public System.IAsyncResult BeginServerTime(System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("ServerTime", new object[0], callback, asyncState);
        }

        public void ServerTimeAsync(object userState) {
            if ((this.ServerTimeOperationCompleted == null)) {
                this.ServerTimeOperationCompleted = new System.Threading.SendOrPostCallback(this.OnServerTimeOperationCompleted);
            }
            this.InvokeAsync("ServerTime", new object[0], this.ServerTimeOperationCompleted, userState);
        }

        public void ServerTimeAsync() {
            this.ServerTimeAsync(null);
        }

        private void OnServerTimeOperationCompleted(object arg) {
            if ((this.ServerTimeCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.ServerTimeCompleted(this, new ServerTimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        public System.IAsyncResult BeginUserUpdate(string SerialNo, int UserId, InternetRower Rower, string Computer, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("UserUpdate", new object[] {
                        SerialNo,
                        UserId,
                        Rower,
                        Computer}, callback, asyncState);
        }

        public void UserUpdateAsync(string SerialNo, int UserId, InternetRower Rower, string Computer, object userState) {
            if ((this.UserUpdateOperationCompleted == null)) {
                this.UserUpdateOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUserUpdateOperationCompleted);
            }
            this.InvokeAsync("UserUpdate", new object[] {
                        SerialNo,
                        UserId,
                        Rower,
                        Computer}, this.UserUpdateOperationCompleted, userState);
        }

        public void UserUpdateAsync(string SerialNo, int UserId, InternetRower Rower, string Computer) {
            this.UserUpdateAsync(SerialNo, UserId, Rower, Computer, null);
        }

        private void OnUserUpdateOperationCompleted(object arg) {
            if ((this.UserUpdateCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UserUpdateCompleted(this, new UserUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        public System.IAsyncResult BeginRowerUpdate(string version, string SerialNo, int UserId, InternetRower Rower, string Computer, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("RowerUpdate", new object[] {
                        version,
                        SerialNo,
                        UserId,
                        Rower,
                        Computer}, callback, asyncState);
        }

        public void RowerUpdateAsync(string version, string SerialNo, int UserId, InternetRower Rower, string Computer, object userState) {
            if ((this.RowerUpdateOperationCompleted == null)) {
                this.RowerUpdateOperationCompleted = new System.Threading.SendOrPostCallback(this.OnRowerUpdateOperationCompleted);
            }
            this.InvokeAsync("RowerUpdate", new object[] {
                        version,
                        SerialNo,
                        UserId,
                        Rower,
                        Computer}, this.RowerUpdateOperationCompleted, userState);
        }

        public void RowerUpdateAsync(string version, string SerialNo, int UserId, InternetRower Rower, string Computer) {
            this.RowerUpdateAsync(version, SerialNo, UserId, Rower, Computer, null);
        }

        private void OnRowerUpdateOperationCompleted(object arg) {
            if ((this.RowerUpdateCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.RowerUpdateCompleted(this, new RowerUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/RowerProfileCreate", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void RowerProfileCreate(string version, string SerialNo, int UserId, string Email, string Password, string Computer, decimal Best2K, PublishOption publish) {
            this.Invoke("RowerProfileCreate", new object[] {
                        version,
                        SerialNo,
                        UserId,
                        Email,
                        Password,
                        Computer,
                        Best2K,
                        publish});
        }

        public System.IAsyncResult BeginRowerProfileCreate(string version, string SerialNo, int UserId, string Email, string Password, string Computer, decimal Best2K, PublishOption publish, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("RowerProfileCreate", new object[] {
                        version,
                        SerialNo,
                        UserId,
                        Email,
                        Password,
                        Computer,
                        Best2K,
                        publish}, callback, asyncState);
        }

        public void EndRowerProfileCreate(System.IAsyncResult asyncResult) {
            this.EndInvoke(asyncResult);
        }

        public void RowerProfileCreateAsync(string version, string SerialNo, int UserId, string Email, string Password, string Computer, decimal Best2K, PublishOption publish, object userState) {
            if ((this.RowerProfileCreateOperationCompleted == null)) {
                this.RowerProfileCreateOperationCompleted = new System.Threading.SendOrPostCallback(this.OnRowerProfileCreateOperationCompleted);
            }
            this.InvokeAsync("RowerProfileCreate", new object[] {
                        version,
                        SerialNo,
                        UserId,
                        Email,
                        Password,
                        Computer,
                        Best2K,
                        publish}, this.RowerProfileCreateOperationCompleted, userState);
        }

        public void RowerProfileCreateAsync(string version, string SerialNo, int UserId, string Email, string Password, string Computer, decimal Best2K, PublishOption publish) {
            this.RowerProfileCreateAsync(version, SerialNo, UserId, Email, Password, Computer, Best2K, publish, null);
        }

        private void OnRowerProfileCreateOperationCompleted(object arg) {
            if ((this.RowerProfileCreateCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.RowerProfileCreateCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/SessionServer", RequestElementName = "SessionServer", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseElementName = "SessionServerResponse", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("SessionServerResult")]
        public string CallSessionServer() {
            object[] results = this.Invoke("CallSessionServer", new object[0]);
            return ((string)(results[0]));
        }

        public System.IAsyncResult BeginCallSessionServer(System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("CallSessionServer", new object[0], callback, asyncState);
        }

        public string EndCallSessionServer(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }

        public void CallSessionServerAsync(object userState) {
            if ((this.CallSessionServerOperationCompleted == null)) {
                this.CallSessionServerOperationCompleted = new System.Threading.SendOrPostCallback(this.OnCallSessionServerOperationCompleted);
            }
            this.InvokeAsync("CallSessionServer", new object[0], this.CallSessionServerOperationCompleted, userState);
        }

        public void CallSessionServerAsync() {
            this.CallSessionServerAsync(null);
        }

        private void OnCallSessionServerOperationCompleted(object arg) {
            if ((this.CallSessionServerCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.CallSessionServerCompleted(this, new CallSessionServerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/ServerURL", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string ServerURL() {
            object[] results = this.Invoke("ServerURL", new object[0]);
            return ((string)(results[0]));
        }

        public System.IAsyncResult BeginServerURL(System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("ServerURL", new object[0], callback, asyncState);
        }

        public string EndServerURL(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }

        public void ServerURLAsync(object userState) {
            if ((this.ServerURLOperationCompleted == null)) {
                this.ServerURLOperationCompleted = new System.Threading.SendOrPostCallback(this.OnServerURLOperationCompleted);
            }
            this.InvokeAsync("ServerURL", new object[0], this.ServerURLOperationCompleted, userState);
        }

        public void ServerURLAsync() {
            this.ServerURLAsync(null);
        }

        private void OnServerURLOperationCompleted(object arg) {
            if ((this.ServerURLCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.ServerURLCompleted(this, new ServerURLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        public System.IAsyncResult BeginSessionServerUp(System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SessionServerUp", new object[0], callback, asyncState);
        }

        public void SessionServerUpAsync(object userState) {
            if ((this.SessionServerUpOperationCompleted == null)) {
                this.SessionServerUpOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSessionServerUpOperationCompleted);
            }
            this.InvokeAsync("SessionServerUp", new object[0], this.SessionServerUpOperationCompleted, userState);
        }

        public void SessionServerUpAsync() {
            this.SessionServerUpAsync(null);
        }

        private void OnSessionServerUpOperationCompleted(object arg) {
            if ((this.SessionServerUpCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SessionServerUpCompleted(this, new SessionServerUpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/BoatList", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public InternetBoat[] BoatList(string SerialNo, int UserId, int SessionId) {
            object[] results = this.Invoke("BoatList", new object[] {
                        SerialNo,
                        UserId,
                        SessionId});
            return ((InternetBoat[])(results[0]));
        }

        public System.IAsyncResult BeginBoatList(string SerialNo, int UserId, int SessionId, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("BoatList", new object[] {
                        SerialNo,
                        UserId,
                        SessionId}, callback, asyncState);
        }

        public InternetBoat[] EndBoatList(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((InternetBoat[])(results[0]));
        }

        public void BoatListAsync(string SerialNo, int UserId, int SessionId, object userState) {
            if ((this.BoatListOperationCompleted == null)) {
                this.BoatListOperationCompleted = new System.Threading.SendOrPostCallback(this.OnBoatListOperationCompleted);
            }
            this.InvokeAsync("BoatList", new object[] {
                        SerialNo,
                        UserId,
                        SessionId}, this.BoatListOperationCompleted, userState);
        }

        public void BoatListAsync(string SerialNo, int UserId, int SessionId) {
            this.BoatListAsync(SerialNo, UserId, SessionId, null);
        }

        private void OnBoatListOperationCompleted(object arg) {
            if ((this.BoatListCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.BoatListCompleted(this, new BoatListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/CheckIn", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void CheckIn(string SerialNo, int UserId, int SessionId) {
            this.Invoke("CheckIn", new object[] {
                        SerialNo,
                        UserId,
                        SessionId});
        }

        public System.IAsyncResult BeginCheckIn(string SerialNo, int UserId, int SessionId, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("CheckIn", new object[] {
                        SerialNo,
                        UserId,
                        SessionId}, callback, asyncState);
        }

        public void EndCheckIn(System.IAsyncResult asyncResult) {
            this.EndInvoke(asyncResult);
        }

        public void CheckInAsync(string SerialNo, int UserId, int SessionId, object userState) {
            if ((this.CheckInOperationCompleted == null)) {
                this.CheckInOperationCompleted = new System.Threading.SendOrPostCallback(this.OnCheckInOperationCompleted);
            }
            this.InvokeAsync("CheckIn", new object[] {
                        SerialNo,
                        UserId,
                        SessionId}, this.CheckInOperationCompleted, userState);
        }

        public void CheckInAsync(string SerialNo, int UserId, int SessionId) {
            this.CheckInAsync(SerialNo, UserId, SessionId, null);
        }

        private void OnCheckInOperationCompleted(object arg) {
            if ((this.CheckInCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.CheckInCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/CheckIn2", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void CheckIn2(string SerialNo, int UserId, int SessionId, InternetRower rower) {
            this.Invoke("CheckIn2", new object[] {
                        SerialNo,
                        UserId,
                        SessionId,
                        rower});
        }

        public System.IAsyncResult BeginCheckIn2(string SerialNo, int UserId, int SessionId, InternetRower rower, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("CheckIn2", new object[] {
                        SerialNo,
                        UserId,
                        SessionId,
                        rower}, callback, asyncState);
        }

        public void EndCheckIn2(System.IAsyncResult asyncResult) {
            this.EndInvoke(asyncResult);
        }

        public void CheckIn2Async(string SerialNo, int UserId, int SessionId, InternetRower rower, object userState) {
            if ((this.CheckIn2OperationCompleted == null)) {
                this.CheckIn2OperationCompleted = new System.Threading.SendOrPostCallback(this.OnCheckIn2OperationCompleted);
            }
            this.InvokeAsync("CheckIn2", new object[] {
                        SerialNo,
                        UserId,
                        SessionId,
                        rower}, this.CheckIn2OperationCompleted, userState);
        }

        public void CheckIn2Async(string SerialNo, int UserId, int SessionId, InternetRower rower) {
            this.CheckIn2Async(SerialNo, UserId, SessionId, rower, null);
        }

        private void OnCheckIn2OperationCompleted(object arg) {
            if ((this.CheckIn2Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.CheckIn2Completed(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/CheckOut", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void CheckOut(string SerialNo, int UserId, int SessionId) {
            this.Invoke("CheckOut", new object[] {
                        SerialNo,
                        UserId,
                        SessionId});
        }

        public System.IAsyncResult BeginCheckOut(string SerialNo, int UserId, int SessionId, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("CheckOut", new object[] {
                        SerialNo,
                        UserId,
                        SessionId}, callback, asyncState);
        }

        public void EndCheckOut(System.IAsyncResult asyncResult) {
            this.EndInvoke(asyncResult);
        }

        public void CheckOutAsync(string SerialNo, int UserId, int SessionId, object userState) {
            if ((this.CheckOutOperationCompleted == null)) {
                this.CheckOutOperationCompleted = new System.Threading.SendOrPostCallback(this.OnCheckOutOperationCompleted);
            }
            this.InvokeAsync("CheckOut", new object[] {
                        SerialNo,
                        UserId,
                        SessionId}, this.CheckOutOperationCompleted, userState);
        }

        public void CheckOutAsync(string SerialNo, int UserId, int SessionId) {
            this.CheckOutAsync(SerialNo, UserId, SessionId, null);
        }

        private void OnCheckOutOperationCompleted(object arg) {
            if ((this.CheckOutCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.CheckOutCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/sessionStart", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void sessionStart(int SessionId, string serialNo, int UserId) {
            this.Invoke("sessionStart", new object[] {
                        SessionId,
                        serialNo,
                        UserId});
        }

        public System.IAsyncResult BeginsessionStart(int SessionId, string serialNo, int UserId, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("sessionStart", new object[] {
                        SessionId,
                        serialNo,
                        UserId}, callback, asyncState);
        }

        public void EndsessionStart(System.IAsyncResult asyncResult) {
            this.EndInvoke(asyncResult);
        }

        public void sessionStartAsync(int SessionId, string serialNo, int UserId, object userState) {
            if ((this.sessionStartOperationCompleted == null)) {
                this.sessionStartOperationCompleted = new System.Threading.SendOrPostCallback(this.OnsessionStartOperationCompleted);
            }
            this.InvokeAsync("sessionStart", new object[] {
                        SessionId,
                        serialNo,
                        UserId}, this.sessionStartOperationCompleted, userState);
        }

        public void sessionStartAsync(int SessionId, string serialNo, int UserId) {
            this.sessionStartAsync(SessionId, serialNo, UserId, null);
        }

        private void OnsessionStartOperationCompleted(object arg) {
            if ((this.sessionStartCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.sessionStartCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        public System.IAsyncResult BeginsessionStatus(int SessionId, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("sessionStatus", new object[] {
                        SessionId}, callback, asyncState);
        }

        public void sessionStatusAsync(int SessionId, object userState) {
            if ((this.sessionStatusOperationCompleted == null)) {
                this.sessionStatusOperationCompleted = new System.Threading.SendOrPostCallback(this.OnsessionStatusOperationCompleted);
            }
            this.InvokeAsync("sessionStatus", new object[] {
                        SessionId}, this.sessionStatusOperationCompleted, userState);
        }

        public void sessionStatusAsync(int SessionId) {
            this.sessionStatusAsync(SessionId, null);
        }

        private void OnsessionStatusOperationCompleted(object arg) {
            if ((this.sessionStatusCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.sessionStatusCompleted(this, new sessionStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        public System.IAsyncResult BeginState(int SessionId, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("State", new object[] {
                        SessionId}, callback, asyncState);
        }

        public void StateAsync(int SessionId, object userState) {
            if ((this.StateOperationCompleted == null)) {
                this.StateOperationCompleted = new System.Threading.SendOrPostCallback(this.OnStateOperationCompleted);
            }
            this.InvokeAsync("State", new object[] {
                        SessionId}, this.StateOperationCompleted, userState);
        }

        public void StateAsync(int SessionId) {
            this.StateAsync(SessionId, null);
        }

        private void OnStateOperationCompleted(object arg) {
            if ((this.StateCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.StateCompleted(this, new StateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        public System.IAsyncResult BeginCreateQuickSession(string name, int distance, string SerialNo, int userId, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("CreateQuickSession", new object[] {
                        name,
                        distance,
                        SerialNo,
                        userId}, callback, asyncState);
        }

        public void CreateQuickSessionAsync(string name, int distance, string SerialNo, int userId, object userState) {
            if ((this.CreateQuickSessionOperationCompleted == null)) {
                this.CreateQuickSessionOperationCompleted = new System.Threading.SendOrPostCallback(this.OnCreateQuickSessionOperationCompleted);
            }
            this.InvokeAsync("CreateQuickSession", new object[] {
                        name,
                        distance,
                        SerialNo,
                        userId}, this.CreateQuickSessionOperationCompleted, userState);
        }

        public void CreateQuickSessionAsync(string name, int distance, string SerialNo, int userId) {
            this.CreateQuickSessionAsync(name, distance, SerialNo, userId, null);
        }

        private void OnCreateQuickSessionOperationCompleted(object arg) {
            if ((this.CreateQuickSessionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.CreateQuickSessionCompleted(this, new CreateQuickSessionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        public System.IAsyncResult BeginCreateQuickSessionBeta(string name, int distance, string SerialNo, int userId, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("CreateQuickSessionBeta", new object[] {
                        name,
                        distance,
                        SerialNo,
                        userId}, callback, asyncState);
        }

        public void CreateQuickSessionBetaAsync(string name, int distance, string SerialNo, int userId, object userState) {
            if ((this.CreateQuickSessionBetaOperationCompleted == null)) {
                this.CreateQuickSessionBetaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnCreateQuickSessionBetaOperationCompleted);
            }
            this.InvokeAsync("CreateQuickSessionBeta", new object[] {
                        name,
                        distance,
                        SerialNo,
                        userId}, this.CreateQuickSessionBetaOperationCompleted, userState);
        }

        public void CreateQuickSessionBetaAsync(string name, int distance, string SerialNo, int userId) {
            this.CreateQuickSessionBetaAsync(name, distance, SerialNo, userId, null);
        }

        private void OnCreateQuickSessionBetaOperationCompleted(object arg) {
            if ((this.CreateQuickSessionBetaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.CreateQuickSessionBetaCompleted(this, new CreateQuickSessionBetaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/rowerSearch", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public InternetRower[] rowerSearch(string version, string search) {
            object[] results = this.Invoke("rowerSearch", new object[] {
                        version,
                        search});
            return ((InternetRower[])(results[0]));
        }

        public System.IAsyncResult BeginrowerSearch(string version, string search, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("rowerSearch", new object[] {
                        version,
                        search}, callback, asyncState);
        }

        public InternetRower[] EndrowerSearch(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((InternetRower[])(results[0]));
        }

        public void rowerSearchAsync(string version, string search, object userState) {
            if ((this.rowerSearchOperationCompleted == null)) {
                this.rowerSearchOperationCompleted = new System.Threading.SendOrPostCallback(this.OnrowerSearchOperationCompleted);
            }
            this.InvokeAsync("rowerSearch", new object[] {
                        version,
                        search}, this.rowerSearchOperationCompleted, userState);
        }

        public void rowerSearchAsync(string version, string search) {
            this.rowerSearchAsync(version, search, null);
        }

        private void OnrowerSearchOperationCompleted(object arg) {
            if ((this.rowerSearchCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.rowerSearchCompleted(this, new rowerSearchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/registerRower", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void registerRower(string version, string SessionId, string SerialNo, int UserId, bool Register) {
            this.Invoke("registerRower", new object[] {
                        version,
                        SessionId,
                        SerialNo,
                        UserId,
                        Register});
        }

        public System.IAsyncResult BeginregisterRower(string version, string SessionId, string SerialNo, int UserId, bool Register, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("registerRower", new object[] {
                        version,
                        SessionId,
                        SerialNo,
                        UserId,
                        Register}, callback, asyncState);
        }

        public void EndregisterRower(System.IAsyncResult asyncResult) {
            this.EndInvoke(asyncResult);
        }

        public void registerRowerAsync(string version, string SessionId, string SerialNo, int UserId, bool Register, object userState) {
            if ((this.registerRowerOperationCompleted == null)) {
                this.registerRowerOperationCompleted = new System.Threading.SendOrPostCallback(this.OnregisterRowerOperationCompleted);
            }
            this.InvokeAsync("registerRower", new object[] {
                        version,
                        SessionId,
                        SerialNo,
                        UserId,
                        Register}, this.registerRowerOperationCompleted, userState);
        }

        public void registerRowerAsync(string version, string SessionId, string SerialNo, int UserId, bool Register) {
            this.registerRowerAsync(version, SessionId, SerialNo, UserId, Register, null);
        }

        private void OnregisterRowerOperationCompleted(object arg) {
            if ((this.registerRowerCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.registerRowerCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/registerParticipant", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void registerParticipant(string version, string SessionId, int UserId, bool Register) {
            this.Invoke("registerParticipant", new object[] {
                        version,
                        SessionId,
                        UserId,
                        Register});
        }

        public System.IAsyncResult BeginregisterParticipant(string version, string SessionId, int UserId, bool Register, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("registerParticipant", new object[] {
                        version,
                        SessionId,
                        UserId,
                        Register}, callback, asyncState);
        }

        public void EndregisterParticipant(System.IAsyncResult asyncResult) {
            this.EndInvoke(asyncResult);
        }

        public void registerParticipantAsync(string version, string SessionId, int UserId, bool Register, object userState) {
            if ((this.registerParticipantOperationCompleted == null)) {
                this.registerParticipantOperationCompleted = new System.Threading.SendOrPostCallback(this.OnregisterParticipantOperationCompleted);
            }
            this.InvokeAsync("registerParticipant", new object[] {
                        version,
                        SessionId,
                        UserId,
                        Register}, this.registerParticipantOperationCompleted, userState);
        }

        public void registerParticipantAsync(string version, string SessionId, int UserId, bool Register) {
            this.registerParticipantAsync(version, SessionId, UserId, Register, null);
        }

        private void OnregisterParticipantOperationCompleted(object arg) {
            if ((this.registerParticipantCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.registerParticipantCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        public System.IAsyncResult BeginSessionSave(string version, string SerialNo, InternetSession session, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SessionSave", new object[] {
                        version,
                        SerialNo,
                        session}, callback, asyncState);
        }

        public void SessionSaveAsync(string version, string SerialNo, InternetSession session, object userState) {
            if ((this.SessionSaveOperationCompleted == null)) {
                this.SessionSaveOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSessionSaveOperationCompleted);
            }
            this.InvokeAsync("SessionSave", new object[] {
                        version,
                        SerialNo,
                        session}, this.SessionSaveOperationCompleted, userState);
        }

        public void SessionSaveAsync(string version, string SerialNo, InternetSession session) {
            this.SessionSaveAsync(version, SerialNo, session, null);
        }

        private void OnSessionSaveOperationCompleted(object arg) {
            if ((this.SessionSaveCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SessionSaveCompleted(this, new SessionSaveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        public System.IAsyncResult BeginSessionSaveBeta(string version, string SerialNo, InternetSession session, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SessionSaveBeta", new object[] {
                        version,
                        SerialNo,
                        session}, callback, asyncState);
        }

        public void SessionSaveBetaAsync(string version, string SerialNo, InternetSession session, object userState) {
            if ((this.SessionSaveBetaOperationCompleted == null)) {
                this.SessionSaveBetaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSessionSaveBetaOperationCompleted);
            }
            this.InvokeAsync("SessionSaveBeta", new object[] {
                        version,
                        SerialNo,
                        session}, this.SessionSaveBetaOperationCompleted, userState);
        }

        public void SessionSaveBetaAsync(string version, string SerialNo, InternetSession session) {
            this.SessionSaveBetaAsync(version, SerialNo, session, null);
        }

        private void OnSessionSaveBetaOperationCompleted(object arg) {
            if ((this.SessionSaveBetaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SessionSaveBetaCompleted(this, new SessionSaveBetaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/SessionResultSave", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void SessionResultSave(string version, internetSessionResult Result) {
            this.Invoke("SessionResultSave", new object[] {
                        version,
                        Result});
        }

        public System.IAsyncResult BeginSessionResultSave(string version, internetSessionResult Result, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SessionResultSave", new object[] {
                        version,
                        Result}, callback, asyncState);
        }

        public void EndSessionResultSave(System.IAsyncResult asyncResult) {
            this.EndInvoke(asyncResult);
        }

        public void SessionResultSaveAsync(string version, internetSessionResult Result, object userState) {
            if ((this.SessionResultSaveOperationCompleted == null)) {
                this.SessionResultSaveOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSessionResultSaveOperationCompleted);
            }
            this.InvokeAsync("SessionResultSave", new object[] {
                        version,
                        Result}, this.SessionResultSaveOperationCompleted, userState);
        }

        public void SessionResultSaveAsync(string version, internetSessionResult Result) {
            this.SessionResultSaveAsync(version, Result, null);
        }

        private void OnSessionResultSaveOperationCompleted(object arg) {
            if ((this.SessionResultSaveCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SessionResultSaveCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/SessionGet", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public InternetSession SessionGet(string version, int SessionId, string SerialNo, int UserId) {
            object[] results = this.Invoke("SessionGet", new object[] {
                        version,
                        SessionId,
                        SerialNo,
                        UserId});
            return ((InternetSession)(results[0]));
        }

        public System.IAsyncResult BeginSessionGet(string version, int SessionId, string SerialNo, int UserId, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SessionGet", new object[] {
                        version,
                        SessionId,
                        SerialNo,
                        UserId}, callback, asyncState);
        }

        public InternetSession EndSessionGet(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((InternetSession)(results[0]));
        }

        public void SessionGetAsync(string version, int SessionId, string SerialNo, int UserId, object userState) {
            if ((this.SessionGetOperationCompleted == null)) {
                this.SessionGetOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSessionGetOperationCompleted);
            }
            this.InvokeAsync("SessionGet", new object[] {
                        version,
                        SessionId,
                        SerialNo,
                        UserId}, this.SessionGetOperationCompleted, userState);
        }

        public void SessionGetAsync(string version, int SessionId, string SerialNo, int UserId) {
            this.SessionGetAsync(version, SessionId, SerialNo, UserId, null);
        }

        private void OnSessionGetOperationCompleted(object arg) {
            if ((this.SessionGetCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SessionGetCompleted(this, new SessionGetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solvonix.com/service/sessionServer/SendMessage", RequestNamespace = "http://www.solvonix.com/service/sessionServer/", ResponseNamespace = "http://www.solvonix.com/service/sessionServer/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void SendMessage(string version, string SerialNo, int UserId, string Subject, string Body, int[] RowerIds) {
            this.Invoke("SendMessage", new object[] {
                        version,
                        SerialNo,
                        UserId,
                        Subject,
                        Body,
                        RowerIds});
        }

        public System.IAsyncResult BeginSendMessage(string version, string SerialNo, int UserId, string Subject, string Body, int[] RowerIds, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("SendMessage", new object[] {
                        version,
                        SerialNo,
                        UserId,
                        Subject,
                        Body,
                        RowerIds}, callback, asyncState);
        }

        public void EndSendMessage(System.IAsyncResult asyncResult) {
            this.EndInvoke(asyncResult);
        }

        public void SendMessageAsync(string version, string SerialNo, int UserId, string Subject, string Body, int[] RowerIds, object userState) {
            if ((this.SendMessageOperationCompleted == null)) {
                this.SendMessageOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSendMessageOperationCompleted);
            }
            this.InvokeAsync("SendMessage", new object[] {
                        version,
                        SerialNo,
                        UserId,
                        Subject,
                        Body,
                        RowerIds}, this.SendMessageOperationCompleted, userState);
        }

        public void SendMessageAsync(string version, string SerialNo, int UserId, string Subject, string Body, int[] RowerIds) {
            this.SendMessageAsync(version, SerialNo, UserId, Subject, Body, RowerIds, null);
        }

        private void OnSendMessageOperationCompleted(object arg) {
            if ((this.SendMessageCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SendMessageCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        public new void CancelAsync(object userState) {
            base.CancelAsync(userState);
        }

        public event SessionListCompletedEventHandler SessionListCompleted;

        public event SessionListBetaCompletedEventHandler SessionListBetaCompleted;

        public event SessionResultsCompletedEventHandler SessionResultsCompleted;

        public event ResultsListCompletedEventHandler ResultsListCompleted;

        public event ErrorTestCompletedEventHandler ErrorTestCompleted;

        public event fullSessionListCompletedEventHandler fullSessionListCompleted;

        public event fullSessionListBetaCompletedEventHandler fullSessionListBetaCompleted;

        public event ServerTimeCompletedEventHandler ServerTimeCompleted;

        public event UserUpdateCompletedEventHandler UserUpdateCompleted;

        public event RowerUpdateCompletedEventHandler RowerUpdateCompleted;

        public event RowerProfileCreateCompletedEventHandler RowerProfileCreateCompleted;

        public event CallSessionServerCompletedEventHandler CallSessionServerCompleted;

        public event ServerURLCompletedEventHandler ServerURLCompleted;

        public event SessionServerUpCompletedEventHandler SessionServerUpCompleted;

        public event BoatListCompletedEventHandler BoatListCompleted;

        public event CheckInCompletedEventHandler CheckInCompleted;

        public event CheckIn2CompletedEventHandler CheckIn2Completed;

        public event CheckOutCompletedEventHandler CheckOutCompleted;

        public event sessionStartCompletedEventHandler sessionStartCompleted;

        public event sessionStatusCompletedEventHandler sessionStatusCompleted;

        public event StateCompletedEventHandler StateCompleted;

        public event CreateQuickSessionCompletedEventHandler CreateQuickSessionCompleted;

        public event CreateQuickSessionBetaCompletedEventHandler CreateQuickSessionBetaCompleted;

        public event rowerSearchCompletedEventHandler rowerSearchCompleted;

        public event registerRowerCompletedEventHandler registerRowerCompleted;

        public event registerParticipantCompletedEventHandler registerParticipantCompleted;

        public event SessionSaveCompletedEventHandler SessionSaveCompleted;

        public event SessionSaveBetaCompletedEventHandler SessionSaveBetaCompleted;

        public event SessionResultSaveCompletedEventHandler SessionResultSaveCompleted;

        public event SessionGetCompletedEventHandler SessionGetCompleted;

        public event SendMessageCompletedEventHandler SendMessageCompleted;
    }
}

#pragma warning restore 1591
