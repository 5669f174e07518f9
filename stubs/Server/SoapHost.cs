// Stand-in for the web services the GUI's SOAP proxies call (the session server, the row-file
// log and the licence service), which can't be had: one HTTP listener on 127.0.0.1 that answers
// SOAP 1.1 document/literal calls in the proxies' own wire format. The session server and row
// file are answered by SessionService and RowFileService through XmlSerializer over the same
// data types as the proxies (com_solvonixwww); the licence service always refuses
// (LicenceService). A GET on any path answers with a short text, so a probe of the site sees it.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Text;
using System.Threading;
using System.Xml;
using System.Xml.Serialization;

namespace StandIn
{
    /// <summary>
    /// Runs a local HTTP listener that answers the GUI's SOAP calls in place of the real web
    /// services. Start opens the listener and a background thread that hands each request to the
    /// thread pool. Answer picks the service by path, and the first element of the SOAP body names
    /// the operation. The session and row-file calls go through a SoapDispatcher built by
    /// reflection over the service object's public methods, and licence calls go straight to
    /// LicenceService. Every answer is wrapped by Envelope, and failures become SOAP faults with
    /// HTTP status 500.
    /// </summary>
    public sealed class StandInServer
    {
        public const int DefaultPort = 8731;
        public const string SessionServerPath = "/SessionServer.asmx";
        public const string LicenseServicePath = "/LicenseService.asmx";
        public const string RowFilePath = "/RowFile.asmx";

        private readonly HttpListener listener = new HttpListener();
        private readonly SoapDispatcher sessionDispatcher;
        private readonly SoapDispatcher rowFileDispatcher;
        private Thread thread;

        public SessionService Sessions { get; } = new SessionService();
        public RowFileService RowFiles { get; } = new RowFileService();
        public int Port { get; }

        public StandInServer(int port)
        {
            Port = port;
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            sessionDispatcher = new SoapDispatcher(Sessions, SessionService.Namespace);
            rowFileDispatcher = new SoapDispatcher(RowFiles, RowFileService.Namespace);
        }

        public void Start()
        {
            listener.Start();
            thread = new Thread(Listen) { IsBackground = true, Name = "StandInServer" };
            thread.Start();
        }

        public void Stop()
        {
            if (!listener.IsListening) return;
            listener.Stop();
            listener.Close();
            thread?.Join(5000);
        }

        private void Listen()
        {
            while (listener.IsListening)
            {
                HttpListenerContext context;
                try { context = listener.GetContext(); }
                catch (HttpListenerException) { return; }
                catch (ObjectDisposedException) { return; }
                catch (InvalidOperationException) { return; }
                ThreadPool.QueueUserWorkItem(_ => Answer(context));
            }
        }

        private void Answer(HttpListenerContext context)
        {
            var response = context.Response;
            try
            {
                string path = context.Request.Url.AbsolutePath;
                // Any GET, including one asking for the WSDL, gets this one plain-text line,
                // unlike an ASP.NET .asmx service, which answers with an HTML help page or with
                // its WSDL description.
                if (context.Request.HttpMethod != "POST")
                {
                    Write(response, 200, "text/plain", "Stand-in web services: " + SessionServerPath + ", " + RowFilePath + ", " + LicenseServicePath);
                    return;
                }
                var envelope = new XmlDocument { PreserveWhitespace = false };
                envelope.Load(context.Request.InputStream);
                // The operation is chosen only from the first element inside the Body, and the
                // SOAPAction header is ignored, unlike an ASP.NET .asmx service, which by default
                // routes a call by its SOAPAction header.
                var body = envelope.GetElementsByTagName("Body", SoapNs).OfType<XmlElement>().FirstOrDefault();
                var call = body?.ChildNodes.OfType<XmlElement>().FirstOrDefault();
                if (call == null)
                {
                    Write(response, 500, "text/xml; charset=utf-8", Fault("soap:Client", "No SOAP body"));
                    return;
                }
                string answer;
                if (path.Equals(SessionServerPath, StringComparison.OrdinalIgnoreCase))
                    answer = sessionDispatcher.Call(call);
                else if (path.Equals(RowFilePath, StringComparison.OrdinalIgnoreCase))
                    answer = rowFileDispatcher.Call(call);
                else if (path.Equals(LicenseServicePath, StringComparison.OrdinalIgnoreCase))
                    answer = Envelope(w => LicenceService.Answer(call, w));
                else
                {
                    Write(response, 404, "text/plain", "No service at " + path);
                    return;
                }
                Write(response, 200, "text/xml; charset=utf-8", answer);
            }
            catch (SoapFaultException ex)
            {
                Write(response, 500, "text/xml; charset=utf-8", Fault(ex.Code, ex.Message));
            }
            catch (Exception ex)
            {
                try { Write(response, 500, "text/xml; charset=utf-8", Fault("soap:Server", ex.Message)); }
                catch (Exception) { }
            }
        }

        private static void Write(HttpListenerResponse response, int status, string contentType, string text)
        {
            byte[] bytes = new UTF8Encoding(false).GetBytes(text);
            response.StatusCode = status;
            response.ContentType = contentType;
            response.ContentLength64 = bytes.Length;
            response.OutputStream.Write(bytes, 0, bytes.Length);
            response.OutputStream.Close();
        }

        internal const string SoapNs = "http://schemas.xmlsoap.org/soap/envelope/";

        internal static string Envelope(Action<XmlWriter> writeBody)
        {
            var text = new StringWriter();
            using (var w = XmlWriter.Create(text, new XmlWriterSettings { OmitXmlDeclaration = true }))
            {
                w.WriteStartElement("soap", "Envelope", SoapNs);
                w.WriteAttributeString("xmlns", "xsi", null, "http://www.w3.org/2001/XMLSchema-instance");
                w.WriteAttributeString("xmlns", "xsd", null, "http://www.w3.org/2001/XMLSchema");
                w.WriteStartElement("soap", "Body", SoapNs);
                writeBody(w);
                w.WriteEndElement();
                w.WriteEndElement();
            }
            return "<?xml version=\"1.0\" encoding=\"utf-8\"?>" + text;
        }

        private static string Fault(string code, string message) => Envelope(w =>
        {
            w.WriteStartElement("soap", "Fault", SoapNs);
            w.WriteElementString("faultcode", code);
            w.WriteElementString("faultstring", message);
            w.WriteElementString("detail", "");
            w.WriteEndElement();
        });
    }

    /// <summary>An error that the service reports to the caller as a SOAP fault.</summary>
    public sealed class SoapFaultException : Exception
    {
        public string Code { get; }
        public SoapFaultException(string message, string code = "soap:Client") : base(message) { Code = code; }
    }

    /// <summary>
    /// Answers document/literal wrapped calls on the public methods of one object: the request
    /// element is the method name with one child per parameter (ref parameters included), the
    /// answer is MethodNameResponse with MethodNameResult and the ref parameters, as
    /// SoapHttpClientProtocol reads them. Parameter names must match the proxy's.
    /// </summary>
    internal sealed class SoapDispatcher
    {
        private sealed class Operation
        {
            public MethodInfo Method;
            public XmlSerializer Request;
            public XmlSerializer Response;
        }

        private readonly object target;
        private readonly string ns;
        private readonly Dictionary<string, Operation> operations = new Dictionary<string, Operation>();

        public SoapDispatcher(object target, string ns)
        {
            this.target = target;
            this.ns = ns;
            foreach (var method in target.GetType().GetMethods(BindingFlags.Public | BindingFlags.Instance | BindingFlags.DeclaredOnly))
            {
                if (method.IsSpecialName) continue;
                var parameters = method.GetParameters();
                var inMembers = parameters.Select(p => Member(p.Name, p.ParameterType)).ToArray();
                var outMembers = new List<XmlReflectionMember>();
                if (method.ReturnType != typeof(void))
                {
                    var result = Member(method.Name + "Result", method.ReturnType);
                    result.IsReturnValue = true;
                    outMembers.Add(result);
                }
                outMembers.AddRange(parameters.Where(p => p.ParameterType.IsByRef).Select(p => Member(p.Name, p.ParameterType)));
                var importer = new XmlReflectionImporter();
                var request = importer.ImportMembersMapping(method.Name, ns, inMembers, true);
                var response = importer.ImportMembersMapping(method.Name + "Response", ns, outMembers.ToArray(), true);
                var serializers = XmlSerializer.FromMappings(new XmlMapping[] { request, response });
                operations[method.Name] = new Operation { Method = method, Request = serializers[0], Response = serializers[1] };
            }
        }

        private static XmlReflectionMember Member(string name, Type type) =>
            new XmlReflectionMember { MemberName = name, MemberType = type.IsByRef ? type.GetElementType() : type };

        public string Call(XmlElement call)
        {
            if (call.NamespaceURI != ns || !operations.TryGetValue(call.LocalName, out var operation))
                throw new SoapFaultException("Unknown operation " + call.LocalName);
            object[] args;
            using (var reader = new XmlNodeReader(call))
                args = (object[])operation.Request.Deserialize(reader);
            var parameters = operation.Method.GetParameters();
            if (args.Length < parameters.Length) Array.Resize(ref args, parameters.Length);
            object result;
            try { result = operation.Method.Invoke(target, args); }
            catch (TargetInvocationException ex) when (ex.InnerException != null)
            {
                if (ex.InnerException is SoapFaultException) throw ex.InnerException;
                throw new SoapFaultException(ex.InnerException.Message, "soap:Server");
            }
            var values = new List<object>();
            if (operation.Method.ReturnType != typeof(void)) values.Add(result);
            for (int i = 0; i < parameters.Length; i++)
                if (parameters[i].ParameterType.IsByRef) values.Add(args[i]);
            return StandInServer.Envelope(w => operation.Response.Serialize(w, values.ToArray()));
        }
    }
}
