// Stand-in for the insurer's ClientLink service and its security token service, on this machine: the STS issues a token, the service answers getClientLink with a link and retrieval code made from the quote it receives.
namespace ClientLinkService
{
    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;
    using System.Net;
    using System.Net.Sockets;
    using System.Security.Cryptography;
    using System.Text;
    using System.Threading;
    using System.Xml.Linq;

    /// <summary>
    /// Serves POST /sts (urn:RequestSecurityToken), POST /clientlink (urn:getClientLink) and
    /// GET /online/{code}, the page a link points to (the quote received under that code).
    /// </summary>
    public sealed class ClientLinkServer : IDisposable
    {
        private static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        private static readonly XNamespace Wst = "http://schemas.xmlsoap.org/ws/2005/02/trust";
        private static readonly XNamespace Wsu = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-utility-1.0.xsd";
        private static readonly XNamespace Wsc = "http://schemas.xmlsoap.org/ws/2005/02/sc";
        private static readonly XNamespace ClientLink = "http://www.insurer.example/clientlink";

        private readonly HttpListener listener = new HttpListener();
        private readonly HashSet<string> tokens = new HashSet<string>();
        private readonly Dictionary<string, XElement> quotes = new Dictionary<string, XElement>();

        /// <summary>The base address, e.g. http://127.0.0.1:8731/.</summary>
        public string Url { get; private set; }

        /// <summary>Listens on 127.0.0.1 at the given port; 0 takes a free one.</summary>
        public ClientLinkServer(int port)
        {
            if (port == 0)
            {
                var socket = new TcpListener(IPAddress.Loopback, 0);
                socket.Start();
                port = ((IPEndPoint)socket.LocalEndpoint).Port;
                socket.Stop();
            }
            Url = "http://127.0.0.1:" + port + "/";
            listener.Prefixes.Add(Url);
            listener.Start();
            new Thread(Serve) { IsBackground = true }.Start();
        }

        private void Serve()
        {
            while (listener.IsListening)
            {
                HttpListenerContext context;
                try { context = listener.GetContext(); } catch (Exception) { return; }
                try
                {
                    Answer(context);
                }
                catch (Exception ex)
                {
                    Reply(context, 500, "text/xml", Fault(ex.Message));
                }
            }
        }

        private void Answer(HttpListenerContext context)
        {
            string path = context.Request.Url.AbsolutePath.TrimEnd('/');
            if (context.Request.HttpMethod == "GET" && path.StartsWith("/online/"))
            {
                XElement quote;
                lock (quotes) quotes.TryGetValue(path.Substring("/online/".Length), out quote);
                if (quote == null) Reply(context, 404, "text/plain", "No quote under this code.");
                else Reply(context, 200, "text/xml", quote.ToString());
                return;
            }

            XElement request = XElement.Parse(new StreamReader(context.Request.InputStream, Encoding.UTF8).ReadToEnd());
            string action = context.Request.Headers["SOAPAction"];
            if (path == "/sts" && action == "urn:RequestSecurityToken" && request.Descendants(Wst + "RequestSecurityToken").Any())
            {
                Reply(context, 200, "text/xml", IssueToken());
            }
            else if (path == "/clientlink" && action == "urn:getClientLink")
            {
                Reply(context, 200, "text/xml", GetClientLink(request));
            }
            else
            {
                throw new InvalidOperationException("Unknown address or action: " + path + " " + action);
            }
        }

        private string IssueToken()
        {
            string token = "urn:uuid:" + Guid.NewGuid().ToString("D");
            lock (tokens) tokens.Add(token);
            var response = new XElement(Wst + "RequestSecurityTokenResponse",
                new XElement(Wst + "Lifetime", new XElement(Wsu + "Expires", DateTime.UtcNow.AddHours(1).ToString("yyyy-MM-ddTHH:mm:ssZ"))),
                new XElement(Wst + "RequestedSecurityToken", new XElement(Wsc + "SecurityContextToken", new XElement(Wsc + "Identifier", token))));
            return Envelope(response);
        }

        /// <summary>
        /// The retrieval code is taken from a hash of the quote document as received, so each
        /// document gets its own code; the link leads to that document.
        /// </summary>
        private string GetClientLink(XElement request)
        {
            XElement token = request.Descendants(Wsc + "Identifier").FirstOrDefault();
            bool known;
            lock (tokens) known = token != null && tokens.Contains(token.Value);
            if (!known)
            {
                throw new InvalidOperationException("Unknown or missing security token.");
            }

            XElement quote = request.Descendants(ClientLink + "Request").Elements().FirstOrDefault();
            if (quote == null)
            {
                throw new InvalidOperationException("The request holds no quote.");
            }

            string code;
            using (var sha = SHA256.Create())
            {
                byte[] hash = sha.ComputeHash(Encoding.UTF8.GetBytes(quote.ToString(SaveOptions.DisableFormatting)));
                const string letters = "ABCDEFGHJKLMNPQRSTUVWXYZ23456789";
                code = new string(hash.Take(8).Select(b => letters[b % letters.Length]).ToArray());
            }
            lock (quotes) quotes[code] = new XElement(quote);

            var response = new XElement(ClientLink + "getClientLinkResponse",
                new XElement(ClientLink + "ClientLink", Url + "online/" + code),
                new XElement(ClientLink + "RetrievalCode", code));
            return Envelope(response);
        }

        private static string Envelope(XElement body)
        {
            return new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", Soap.NamespaceName),
                new XElement(Soap + "Body", body)).ToString(SaveOptions.DisableFormatting);
        }

        private static string Fault(string text)
        {
            return Envelope(new XElement(Soap + "Fault", new XElement("faultcode", "soap:Client"), new XElement("faultstring", text)));
        }

        private static void Reply(HttpListenerContext context, int status, string contentType, string content)
        {
            byte[] bytes = Encoding.UTF8.GetBytes(content);
            context.Response.StatusCode = status;
            context.Response.ContentType = contentType + "; charset=utf-8";
            context.Response.OutputStream.Write(bytes, 0, bytes.Length);
            context.Response.Close();
        }

        public void Dispose()
        {
            listener.Close();
        }

        /// <summary>
        /// ClientLinkService.exe [port]: serves until stopped (Ctrl+C). Without a port it takes
        /// 8731.
        /// </summary>
        public static void Main(string[] args)
        {
            var server = new ClientLinkServer(args.Length > 0 ? int.Parse(args[0]) : 8731);
            Console.WriteLine("SecurityTokenServiceEndpoint = " + server.Url + "sts");
            Console.WriteLine("ClientLinkServiceEndpoint    = " + server.Url + "clientlink");
            Thread.Sleep(Timeout.Infinite);
        }
    }
}
