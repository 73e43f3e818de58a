// Replaces the K2SPSList web service of a SharePoint site, which can't be had here. It serves the
// service's SOAP 1.1 operations (document/literal, wrapped, namespace "SourceCode") on an HttpListener,
// any path, and keeps its sites, folders, documents and lists in memory (K2SPSListService).
// Start: mono K2SPSListService.exe http://127.0.0.1:8080/ [login]
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Text;
using System.Threading;
using System.Xml;

namespace K2SPSListStub
{
    public class SoapServer : IDisposable
    {
        private const string Ns = "SourceCode";
        private const string SoapNs = "http://schemas.xmlsoap.org/soap/envelope/";
        private readonly HttpListener listener = new HttpListener();
        private readonly K2SPSListService service;

        /// <param name="prefix">The listening prefix, such as http://127.0.0.1:8080/; it is also the root site.</param>
        /// <param name="login">The caller's login, as WhoAmI and check-out give it.</param>
        public SoapServer(string prefix, string login)
        {
            service = new K2SPSListService(prefix, login);
            listener.Prefixes.Add(prefix);
        }

        public static void Main(string[] args)
        {
            if (args.Length < 1)
            {
                Console.Error.WriteLine("usage: K2SPSListService.exe <prefix, e.g. http://127.0.0.1:8080/> [login]");
                Environment.Exit(2);
            }
            new SoapServer(args[0], args.Length > 1 ? args[1] : Environment.UserName).Start();
            Console.WriteLine("K2SPSList replacement listening on " + args[0]);
            Thread.Sleep(Timeout.Infinite);
        }

        public void Start()
        {
            listener.Start();
            new Thread(Listen) { IsBackground = true }.Start();
        }

        public void Dispose()
        {
            listener.Close();
        }

        private void Listen()
        {
            while (listener.IsListening)
            {
                HttpListenerContext context;
                try { context = listener.GetContext(); }
                catch (Exception) { return; }
                ThreadPool.QueueUserWorkItem(_ =>
                {
                    // A caller that went away ends its own request, not the server.
                    try { Answer(context); }
                    catch (Exception) { context.Response.Abort(); }
                });
            }
        }

        private void Answer(HttpListenerContext context)
        {
            string operation = null;
            object[] args = null;
            MethodInfo method = null;
            object result;
            try
            {
                var request = new XmlDocument();
                request.Load(context.Request.InputStream);
                XmlElement call = Children(Children(request.DocumentElement).First(e => e.LocalName == "Body")).First();
                operation = call.LocalName;
                method = typeof(K2SPSListService).GetMethod(operation, BindingFlags.Public | BindingFlags.Instance | BindingFlags.DeclaredOnly);
                if (method == null)
                {
                    Reply(context, 500, w => Fault(w, "soap:Client", "The service has no operation " + operation + "."));
                    return;
                }
                ParameterInfo[] parameters = method.GetParameters();
                args = parameters.Select(p => Bind(p, Children(call).FirstOrDefault(e => e.LocalName == p.Name))).ToArray();
                lock (service) result = method.Invoke(service, args);
            }
            catch (Exception e)
            {
                Exception cause = e is TargetInvocationException ? e.InnerException : e;
                Reply(context, 500, w => Fault(w, "soap:Server", cause.Message));
                return;
            }
            Reply(context, 200, w =>
            {
                w.WriteStartElement(operation + "Response", Ns);
                if (method.ReturnType != typeof(void)) Write(w, operation + "Result", result);
                ParameterInfo[] parameters = method.GetParameters();
                for (int i = 0; i < parameters.Length; i++)
                    if (parameters[i].ParameterType.IsByRef) Write(w, parameters[i].Name, args[i]);
                w.WriteEndElement();
            });
        }

        private static System.Collections.Generic.IEnumerable<XmlElement> Children(XmlNode node)
        {
            return node.ChildNodes.OfType<XmlElement>();
        }

        /// <summary>
        /// The value of a parameter from the element of its name: string, int, bool, enum name or base64 bytes.
        /// </summary>
        private static object Bind(ParameterInfo parameter, XmlElement element)
        {
            Type type = parameter.ParameterType.IsByRef ? parameter.ParameterType.GetElementType() : parameter.ParameterType;
            if (element == null) return type.IsValueType ? Activator.CreateInstance(type) : null;
            string text = element.InnerText;
            if (type == typeof(string)) return text;
            if (type == typeof(int)) return XmlConvert.ToInt32(text);
            if (type == typeof(bool)) return XmlConvert.ToBoolean(text);
            if (type.IsEnum) return Enum.Parse(type, text);
            if (type == typeof(byte[])) return Convert.FromBase64String(text);
            throw new NotSupportedException("No binding for " + type.Name + ".");
        }

        private static void Write(XmlWriter w, string name, object value)
        {
            if (value == null) return;
            w.WriteStartElement(name, Ns);
            if (value is byte[] bytes) w.WriteBase64(bytes, 0, bytes.Length);
            else if (value is string[] strings) foreach (string s in strings) w.WriteElementString("string", Ns, s);
            else if (value is bool b) w.WriteString(XmlConvert.ToString(b));
            else w.WriteString(Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture));
            w.WriteEndElement();
        }

        private static void Fault(XmlWriter w, string code, string message)
        {
            w.WriteStartElement("soap", "Fault", SoapNs);
            w.WriteElementString("faultcode", code);
            w.WriteElementString("faultstring", message);
            w.WriteElementString("detail", "");
            w.WriteEndElement();
        }

        private static void Reply(HttpListenerContext context, int status, Action<XmlWriter> body)
        {
            var buffer = new MemoryStream();
            using (XmlWriter w = XmlWriter.Create(buffer, new XmlWriterSettings { Encoding = new UTF8Encoding(false) }))
            {
                w.WriteStartElement("soap", "Envelope", SoapNs);
                w.WriteStartElement("soap", "Body", SoapNs);
                body(w);
                w.WriteEndElement();
                w.WriteEndElement();
            }
            context.Response.StatusCode = status;
            context.Response.ContentType = "text/xml; charset=utf-8";
            context.Response.ContentLength64 = buffer.Length;
            buffer.WriteTo(context.Response.OutputStream);
            context.Response.Close();
        }
    }
}
