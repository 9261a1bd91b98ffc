// Stand-in for the version responder web service, the maker's update server that can't be had.
// It answers the SOAP 1.1 calls of VersionResponder1718's proxy (qtacserver.VersionResponse) from
// versionresponse.ini beside it, listening on this machine, and logs LogDownload calls to
// downloads.log beside that file. Start: mono VersionResponseServer.exe [prefix] [data file]
using System;
using System.IO;
using System.Net;
using System.Security;
using System.Text;
using System.Threading;
using System.Xml;

namespace VersionResponseServer
{
    public static class Program
    {
        const string SoapNamespace = "http://schemas.xmlsoap.org/soap/envelope/";
        const string ServiceNamespace = "http://tempuri.org/";

        public static void Main(string[] args)
        {
            string prefix = args.Length > 0 ? args[0] : "http://localhost:8707/";
            string dataFile = args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "versionresponse.ini");
            Start(prefix, dataFile);
            Console.WriteLine("Version responder stand-in listening on " + prefix + ", answering from " + dataFile);
            Thread.Sleep(Timeout.Infinite);
        }

        public static HttpListener Start(string prefix, string dataFile)
        {
            HttpListener listener = new HttpListener();
            listener.Prefixes.Add(prefix);
            listener.Start();
            new Thread(() => Serve(listener, dataFile)) { IsBackground = true }.Start();
            return listener;
        }

        static void Serve(HttpListener listener, string dataFile)
        {
            while (listener.IsListening)
            {
                HttpListenerContext context;
                try { context = listener.GetContext(); }
                catch (Exception) { return; }
                try { Answer(context, dataFile); }
                catch (Exception ex)
                {
                    Console.Error.WriteLine(ex.Message);
                    context.Response.StatusCode = 500;
                }
                finally { context.Response.Close(); }
            }
        }

        static void Answer(HttpListenerContext context, string dataFile)
        {
            string reply;
            if (context.Request.HttpMethod != "POST")
            {
                // The program's reachability check only GETs the service address.
                context.Response.ContentType = "text/html; charset=utf-8";
                reply = "<html><body>VersionResponse web service</body></html>";
            }
            else
            {
                XmlDocument request = new XmlDocument();
                request.Load(context.Request.InputStream);
                XmlNode call = request.GetElementsByTagName("Body", SoapNamespace)[0].SelectSingleNode("*");
                string method = call.LocalName;
                XmlNode first = call.SelectSingleNode("*");
                string product = first == null ? "" : first.InnerText;
                string result = null;
                if (method == "LogDownload")
                {
                    StringBuilder line = new StringBuilder(DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"));
                    foreach (XmlNode parameter in call.SelectNodes("*")) line.Append(' ').Append(parameter.LocalName).Append('=').Append(parameter.InnerText);
                    File.AppendAllText(Path.Combine(Path.GetDirectoryName(Path.GetFullPath(dataFile)), "downloads.log"), line + Environment.NewLine);
                }
                else
                {
                    result = Lookup(dataFile, product, method);
                }
                Console.WriteLine(method + "(" + product + ") = " + result);
                context.Response.ContentType = "text/xml; charset=utf-8";
                reply = "<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"" + SoapNamespace + "\"><soap:Body>" +
                        "<" + method + "Response xmlns=\"" + ServiceNamespace + "\">" +
                        (result == null ? "" : "<" + method + "Result>" + SecurityElement.Escape(result) + "</" + method + "Result>") +
                        "</" + method + "Response></soap:Body></soap:Envelope>";
            }
            byte[] bytes = Encoding.UTF8.GetBytes(reply);
            context.Response.ContentLength64 = bytes.Length;
            context.Response.OutputStream.Write(bytes, 0, bytes.Length);
        }

        // The value of "method=" in the [product] section of the data file; "" when it has none.
        static string Lookup(string dataFile, string product, string method)
        {
            bool inSection = false;
            foreach (string raw in File.ReadAllLines(dataFile))
            {
                string line = raw.Trim();
                if (line.StartsWith("["))
                    inSection = string.Equals(line, "[" + product + "]", StringComparison.OrdinalIgnoreCase);
                else if (inSection && line.StartsWith(method + "=", StringComparison.OrdinalIgnoreCase))
                    return line.Substring(method.Length + 1);
            }
            return "";
        }
    }
}
