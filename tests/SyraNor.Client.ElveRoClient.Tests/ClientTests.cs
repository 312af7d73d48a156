/*
 * Runs the client against an in-process HTTP server that acts as both the token service and the
 * target service. The server records which SOAP actions arrive and in what order. A token request
 * gets a token response, or a SOAP fault when Fault is set. Any other request gets back the
 * Identifier elements found in its own body. The tests check that one token is fetched and reused,
 * and that a fault stops the call before the service request goes out.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Xml.Linq;
using SyraNor.Client.ElveRoClient;
using SyraNor.Client.ElveRoClient.Security;
using Xunit;

namespace SyraNor.Client.ElveRoClient.Tests
{
    /// <summary>A loopback STS and service: the STS issues a token (or a fault), the service echoes the token it was sent.</summary>
    internal sealed class LoopbackServer : IDisposable
    {
        private readonly HttpListener listener = new HttpListener();
        private readonly Thread thread;
        public readonly string Url;
        /// <summary>
        /// Each request's SOAPAction header is added under a lock, because the server thread writes
        /// here while the test thread reads the list after its calls return.
        /// </summary>
        public readonly List<string> Actions = new List<string>();
        /// <summary>
        /// Read anew for each request, so setting it in an object initializer right after
        /// construction still applies to the first token request.
        /// </summary>
        public bool Fault;

        public LoopbackServer()
        {
            // Binding port 0 lets the operating system pick a free port; the socket is stopped
            // again so HttpListener can register that port under its prefix.
            var socket = new TcpListener(IPAddress.Loopback, 0);
            socket.Start();
            int port = ((IPEndPoint)socket.LocalEndpoint).Port;
            socket.Stop();
            Url = "http://127.0.0.1:" + port + "/";
            listener.Prefixes.Add(Url);
            listener.Start();
            thread = new Thread(Serve) { IsBackground = true };
            thread.Start();
        }

        private void Serve()
        {
            while (listener.IsListening)
            {
                HttpListenerContext ctx;
                // GetContext throws once Dispose closes the listener, which ends the loop and the
                // background thread.
                try { ctx = listener.GetContext(); } catch (Exception) { return; }
                string body = new StreamReader(ctx.Request.InputStream).ReadToEnd();
                string action = ctx.Request.Headers["SOAPAction"];
                lock (Actions) Actions.Add(action);
                string answer;
                if (action == "urn:RequestSecurityToken")
                {
                    answer = Fault
                        ? "<soap:Fault><faultcode>soap:Client</faultcode><faultstring>denied</faultstring></soap:Fault>"
                        : "<wst:RequestSecurityTokenResponse xmlns:wst='http://schemas.xmlsoap.org/ws/2005/02/trust' xmlns:wsu='http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-utility-1.0.xsd' xmlns:wsc='http://schemas.xmlsoap.org/ws/2005/02/sc'>"
                          + "<wst:Lifetime><wsu:Expires>" + DateTime.UtcNow.AddHours(1).ToString("yyyy-MM-ddTHH:mm:ssZ") + "</wsu:Expires></wst:Lifetime>"
                          + "<wst:RequestedSecurityToken><wsc:SecurityContextToken><wsc:Identifier>token-42</wsc:Identifier></wsc:SecurityContextToken></wst:RequestedSecurityToken>"
                          + "</wst:RequestSecurityTokenResponse>";
                }
                else
                {
                    XNamespace wsc = "http://schemas.xmlsoap.org/ws/2005/02/sc";
                    // The Identifier elements of the request are copied into the answer as XML, so
                    // the answer's text value is the token the client attached.
                    var token = XElement.Parse(body).Descendants(wsc + "Identifier");
                    answer = "<antwort>" + string.Join(",", token) + "</antwort>";
                }
                byte[] bytes = Encoding.UTF8.GetBytes("<soap:Envelope xmlns:soap='http://schemas.xmlsoap.org/soap/envelope/'><soap:Body>" + answer + "</soap:Body></soap:Envelope>");
                ctx.Response.ContentType = "text/xml";
                ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
                ctx.Response.Close();
            }
        }

        public void Dispose()
        {
            listener.Close();
        }
    }

    public class ClientTests
    {
        private static ElveRoRequest Request(string url)
        {
            return new ElveRoRequest(url + "service", "urn:berechne", new XElement("anfrage"));
        }

        [Fact]
        public void Execute_GetsATokenAndSendsTheRequestWithIt()
        {
            using (var server = new LoopbackServer())
            {
                // The token service address lies on the same server; its requests are told apart
                // only by their SOAPAction.
                var client = new Client(server.Url + "sts", "makler", "geheim");
                ElveRoResponse response = client.Execute(Request(server.Url));
                // This second call only serves to show in the action list whether the token is
                // fetched again.
                client.Execute(Request(server.Url));

                Assert.Equal("token-42", response.SoapResponse.Value);
                // The token is held until it expires: one STS call for two requests.
                Assert.Equal(new[] { "urn:RequestSecurityToken", "urn:berechne", "urn:berechne" }, server.Actions);
            }
        }

        [Fact]
        public void Execute_StsFaultStopsTheRequest()
        {
            using (var server = new LoopbackServer { Fault = true })
            {
                var client = new Client(server.Url + "sts", "makler", "falsch");
                // The action list then holds only the token request, so the service request was
                // never sent.
                Assert.Throws<STSSecurityException>(() => client.Execute(Request(server.Url)));
                Assert.Equal(new[] { "urn:RequestSecurityToken" }, server.Actions);
            }
        }
    }
}
