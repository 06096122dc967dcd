// Stand-in for the SMS web service (the SOAP service "smsserver" behind the program's SydevioSms proxy,
// Accounting/src/SydevioSms/Reference.vb), which frmSydevioSms calls to send text messages and read credit.
// A small HTTP server on this machine that answers the proxy's three operations (SOAPAction SendSMS, GetCredit,
// GetStatus; RPC style, wrapper namespace "188.0.240.110"):
//   SendSMS   keeps the message as one JSON line in <data>/sent.jsonl and answers its id; each message uses up
//             one unit of credit, and with no credit left it is refused (SOAP fault) and not kept.
//   GetCredit answers the credit left: the starting credit less the messages kept.
//   GetStatus answers "id:status" for each id asked (comma separated): "sent" for a kept message, else "unknown".
// Options: --port N (8931), --data DIR (./sms-data), --credit N (1000), --user U --pass P (when given, other
// users are refused with a SOAP fault).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Security;
using System.Text;
using System.Text.Json;
using System.Xml.Linq;

namespace SmsService
{
    public class SentMessage
    {
        public string id { get; set; }
        public string time { get; set; }
        public string fromNum { get; set; }
        public string toNum { get; set; }
        public string messageContent { get; set; }
        public string messageType { get; set; }
        public string user { get; set; }
    }

    public class SoapFault : Exception
    {
        public SoapFault(string message) : base(message) { }
    }

    public static class Program
    {
        const string WrapperNamespace = "188.0.240.110";
        const long CostPerMessage = 1;

        static int port = 8931;
        static string dataDir = "sms-data";
        static long startCredit = 1000;
        static string user, pass;
        static readonly object store = new object();
        static readonly JsonSerializerOptions json = new JsonSerializerOptions { Encoder = System.Text.Encodings.Web.JavaScriptEncoder.UnsafeRelaxedJsonEscaping };

        static string SentFile => Path.Combine(dataDir, "sent.jsonl");

        public static int Main(string[] args)
        {
            for (int i = 0; i < args.Length; i++)
            {
                string next = i + 1 < args.Length ? args[i + 1] : null;
                switch (args[i])
                {
                    case "--port": port = int.Parse(next); i++; break;
                    case "--data": dataDir = next; i++; break;
                    case "--credit": startCredit = long.Parse(next); i++; break;
                    case "--user": user = next; i++; break;
                    case "--pass": pass = next; i++; break;
                    default:
                        Console.Error.WriteLine("usage: SmsService [--port N] [--data DIR] [--credit N] [--user U --pass P]");
                        return 2;
                }
            }
            Directory.CreateDirectory(dataDir);

            var listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            Console.WriteLine("SMS service listening on http://127.0.0.1:{0}/ (data {1}, credit {2})", port, Path.GetFullPath(dataDir), Credit());
            while (true)
            {
                HttpListenerContext ctx = listener.GetContext();
                try { Handle(ctx); }
                catch (Exception ex) { Console.Error.WriteLine(ex); }
                finally { ctx.Response.Close(); }
            }
        }

        static void Handle(HttpListenerContext ctx)
        {
            if (ctx.Request.HttpMethod != "POST")
            {
                ctx.Response.StatusCode = 405;
                return;
            }
            string operation = null;
            string answer;
            try
            {
                XDocument doc;
                using (var reader = new StreamReader(ctx.Request.InputStream, Encoding.UTF8))
                    doc = XDocument.Parse(reader.ReadToEnd());
                XElement body = doc.Root.Elements().FirstOrDefault(e => e.Name.LocalName == "Body");
                XElement call = body?.Elements().FirstOrDefault(e => e.Attribute("id") == null);
                if (call == null) throw new SoapFault("No operation in the request body.");
                operation = call.Name.LocalName;
                Func<string, string> arg = name => Value(body, call.Elements().FirstOrDefault(e => e.Name.LocalName == name));
                switch (operation)
                {
                    case "SendSMS":
                        Authorise(arg("user"), arg("pass"));
                        answer = Send(arg("fromNum"), arg("toNum"), arg("messageContent"), arg("messageType"), arg("user"));
                        break;
                    case "GetCredit":
                        Authorise(arg("user"), arg("pass"));
                        answer = Credit().ToString();
                        break;
                    case "GetStatus":
                        Authorise(arg("user"), arg("pass"));
                        XElement ids = Resolve(body, call.Elements().FirstOrDefault(e => e.Name.LocalName == "unique_ids"));
                        var asked = ids == null ? new List<string>() : ids.Elements().Select(e => Value(body, e)).ToList();
                        if (asked.Count == 0 && !string.IsNullOrEmpty(arg("batchid"))) asked.Add(arg("batchid"));
                        answer = Status(asked);
                        break;
                    default:
                        throw new SoapFault("Unknown operation " + operation + ".");
                }
            }
            catch (SoapFault f)
            {
                Console.WriteLine("{0}: refused: {1}", operation, f.Message);
                Write(ctx, 500, "<s:Fault><faultcode>s:Client</faultcode><faultstring>" + SecurityElement.Escape(f.Message) + "</faultstring></s:Fault>");
                return;
            }
            catch (System.Xml.XmlException x)
            {
                Write(ctx, 500, "<s:Fault><faultcode>s:Client</faultcode><faultstring>" + SecurityElement.Escape(x.Message) + "</faultstring></s:Fault>");
                return;
            }
            Console.WriteLine("{0}: {1}", operation, answer);
            // The reply's wrapper is <operation>Response in the wrapper namespace, holding <return>.
            Write(ctx, 200, "<" + operation + "Response xmlns=\"" + WrapperNamespace + "\"><return xsi:type=\"xsd:string\">"
                            + SecurityElement.Escape(answer) + "</return></" + operation + "Response>");
        }

        static void Write(HttpListenerContext ctx, int status, string bodyContent)
        {
            string envelope = "<?xml version=\"1.0\" encoding=\"utf-8\"?><s:Envelope xmlns:s=\"http://schemas.xmlsoap.org/soap/envelope/\""
                              + " xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\"><s:Body>"
                              + bodyContent + "</s:Body></s:Envelope>";
            byte[] bytes = Encoding.UTF8.GetBytes(envelope);
            ctx.Response.StatusCode = status;
            ctx.Response.ContentType = "text/xml; charset=utf-8";
            ctx.Response.ContentLength64 = bytes.Length;
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
        }

        // An encoded request may send a part as a reference (href="#id") to an element elsewhere in the body.
        static XElement Resolve(XElement body, XElement e)
        {
            string href = (string)e?.Attribute("href");
            if (href == null || !href.StartsWith("#")) return e;
            return body.Descendants().FirstOrDefault(d => (string)d.Attribute("id") == href.Substring(1));
        }

        static string Value(XElement body, XElement e)
        {
            e = Resolve(body, e);
            if (e == null) return null;
            XNamespace xsi = "http://www.w3.org/2001/XMLSchema-instance";
            if ((string)e.Attribute(xsi + "nil") == "true") return null;
            return e.Value;
        }

        static void Authorise(string u, string p)
        {
            if (user == null && pass == null) return;
            if (u != user || p != pass) throw new SoapFault("Invalid user name or password.");
        }

        static List<SentMessage> Kept()
        {
            if (!File.Exists(SentFile)) return new List<SentMessage>();
            return File.ReadAllLines(SentFile).Where(l => l.Trim().Length > 0)
                       .Select(l => JsonSerializer.Deserialize<SentMessage>(l)).ToList();
        }

        static long Credit()
        {
            lock (store) return startCredit - Kept().Count * CostPerMessage;
        }

        static string Send(string fromNum, string toNum, string text, string type, string u)
        {
            if (string.IsNullOrWhiteSpace(toNum)) throw new SoapFault("No destination number.");
            if (string.IsNullOrEmpty(text)) throw new SoapFault("Empty message.");
            lock (store)
            {
                List<SentMessage> kept = Kept();
                if (startCredit - kept.Count * CostPerMessage < CostPerMessage) throw new SoapFault("Not enough credit.");
                var m = new SentMessage
                {
                    id = (kept.Count + 1).ToString(),
                    time = DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss"),
                    fromNum = fromNum ?? "",
                    toNum = toNum.Trim(),
                    messageContent = text,
                    messageType = type ?? "",
                    user = u ?? ""
                };
                File.AppendAllText(SentFile, JsonSerializer.Serialize(m, json) + "\n", new UTF8Encoding(false));
                return m.id;
            }
        }

        static string Status(List<string> ids)
        {
            HashSet<string> kept;
            lock (store) kept = new HashSet<string>(Kept().Select(m => m.id));
            return string.Join(",", ids.Select(id => id + ":" + (kept.Contains(id) ? "sent" : "unknown")));
        }
    }
}
