// Stand-in for the licence web service (the GUI's License.LicenseService proxy). It holds no
// licences and no accounts, so every activation, evaluation, registration and deactivation is
// refused, and the answer never says SUCCESS: a licence number matches no licence
// (NO_LICENSE), and an evaluation login matches no account (INVALID_LOGIN). The License sent is
// handed back unchanged, as the proxy's ByRef parameter expects. Test answers that the service
// is up; Licenses finds no keys.
using System.Linq;
using System.Xml;

namespace StandIn
{
    public static class LicenceService
    {
        public const string Namespace = "http://www.solvonix.com/services/license";

        internal static void Answer(XmlElement call, XmlWriter w)
        {
            if (call.NamespaceURI != Namespace) throw new SoapFaultException("Unknown operation " + call.LocalName);
            string op = call.LocalName;
            string result;
            switch (op)
            {
                case "Activate":
                case "Register":
                case "Deactivate":
                    result = "NO_LICENSE";
                    break;
                case "ActivateEval":
                    result = "INVALID_LOGIN";
                    break;
                case "Test":
                    result = "true";
                    break;
                case "Licenses":
                    result = "";
                    break;
                default:
                    throw new SoapFaultException("Unknown operation " + op);
            }
            w.WriteStartElement(op + "Response", Namespace);
            w.WriteElementString(op + "Result", Namespace, result);
            var licence = call.ChildNodes.OfType<XmlElement>().FirstOrDefault(e => e.LocalName == "License" && e.NamespaceURI == Namespace);
            if (licence != null) licence.WriteTo(w);
            w.WriteEndElement();
        }
    }
}
