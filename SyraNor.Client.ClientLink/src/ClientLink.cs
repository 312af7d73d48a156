/*
 * Turns an insurance quote into a client link and retrieval code by calling a remote SOAP service.
 * GetClientLink maps the quote and broker into an IpML object and appends any partner sections. It
 * then serializes the result to XML, wraps it in a getClientLink body and sends it through the
 * ElveRo client, and finally reads the ClientLink and RetrievalCode elements from the reply.
 * ClientConfiguration chooses the security and service endpoints, either from app settings or from
 * an Environment value, and can add a web proxy. Callers construct a configuration, optionally
 * call WithProxy, then call Build and use the returned client, which keeps reading that same
 * configuration on every request.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using System.Text;

namespace SyraNor.Client.ClientLink
{
	public class SyraNorClient : ISyraNorClient
	{
		/// <summary>
		/// Transport that executes each SOAP request; set once by the constructor and used only by
		/// GetClientLinkData.
		/// </summary>
		private ElveRoClient.Client ElveRoClient
		{
			get;
			set;
		}

		/// <summary>
		/// The same ClientConfiguration instance that built this client, so a later change to its
		/// ClientLinkService endpoint affects every following request.
		/// </summary>
		private Configuration.ClientConfiguration Configuration
		{
			get;
			set;
		}

		/// <summary>
		/// Reached through ClientConfiguration.Build, which has already chosen certificate or
		/// username/password login for the client passed in.
		/// </summary>
		internal SyraNorClient(ElveRoClient.Client client, Configuration.ClientConfiguration configuration)
		{
			this.Configuration = configuration;
			this.ElveRoClient = client;
		}

		public Messages.ClientLinkResponse GetClientLink(string initiatorId, Quotes.QuariNia.Interfaces.IQuote quote, Quotes.QuariNia.Contacts.Broker broker, IDictionary<string, IDictionary<string, object>> partnerInformation)
		{
			// Fixed recipient id handed to the mapper together with the caller's initiator id.
			string recipientId = "ClientLink Service";
			IpML.Domain.IpML quoteAsIpML = IpML.Handler.ObjectMapper.GetQuoteAsIpML(quote, broker, initiatorId, recipientId);
			// A null dictionary means no partner sections. Otherwise each key names one
			// application section filled from its value dictionary, added in enumeration order and
			// before serialization, so they appear in the XML that is sent.
			if (partnerInformation != null)
			{
				foreach (KeyValuePair<string, IDictionary<string, object>> item in partnerInformation)
				{
					IpML.Handler.ObjectMapper.AddApplicationSectionToIpML(quoteAsIpML, item.Key, item.Value);
				}
			}
			// Serialized to a root element with no parent, so CreateRequestMessage can nest it
			// inside the request body.
			return this.GetClientLinkData(Util.XmlSerializerExtension.SerializeAsXElement(quoteAsIpML));
		}

		private Messages.ClientLinkResponse GetClientLinkData(System.Xml.Linq.XElement quotationData)
		{
			// Must match the namespace used in CreateRequestMessage; the lookups below are
			// namespace-qualified, so same-named elements in any other namespace are not found.
			System.Xml.Linq.XNamespace clientLinkNamespace = "http://www.insurer.example/clientlink";
			log.Debug("Running ElveRo request.");
			ElveRoClient.ElveRoRequest request = this.CreateRequestMessage(quotationData);
			ElveRoClient.ElveRoResponse elveRoResponse = this.ElveRoClient.Execute(request);
			// Single searches the whole SOAP response and throws InvalidOperationException when
			// there is no ClientLink element or more than one; the RetrievalCode lookup below
			// behaves the same way.
			System.Xml.Linq.XElement clientLinkElement = System.Linq.Enumerable.Single(elveRoResponse.SoapResponse.Descendants(clientLinkNamespace + "ClientLink"));
			System.Xml.Linq.XElement retrievalCodeElement = System.Linq.Enumerable.Single(elveRoResponse.SoapResponse.Descendants(clientLinkNamespace + "RetrievalCode"));
			// Value joins all text inside each element, and both strings are returned without
			// further parsing.
			return new Messages.ClientLinkResponse
			{
				ClientLinkUrl = clientLinkElement.Value,
				RetrievalCode = retrievalCodeElement.Value
			};
		}

		private ElveRoClient.ElveRoRequest CreateRequestMessage(System.Xml.Linq.XElement quotationData)
		{
			System.Xml.Linq.XNamespace clientLinkNamespace = "http://www.insurer.example/clientlink";
			// Body shape is getClientLink, then Request, then the serialized quotation root; the
			// two wrappers are in the clientlink namespace, while the quotation keeps its own.
			System.Xml.Linq.XElement content = new System.Xml.Linq.XElement(clientLinkNamespace + "getClientLink", new System.Xml.Linq.XElement(clientLinkNamespace + "Request", quotationData));
			// Throws NullReferenceException if ClientLinkService was never set on the
			// configuration.
			ElveRoClient.ElveRoRequest request = new ElveRoClient.ElveRoRequest
			{
				Endpoint = this.Configuration.ClientLinkService.Endpoint,
				SOAPAction = this.Configuration.ClientLinkService.SOAPAction
			};
			request.AddSOAPBody(content);
			return request;
		}

		private static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
	}
}
namespace SyraNor.Client.ClientLink.Configuration
{
	/// <summary>
	/// Mutable builder for a SyraNorClient. Security and ClientLinkService are internal, so callers
	/// outside the assembly set them only through the constructors.
	/// </summary>
	public class ClientConfiguration
	{
		internal SecurityConfiguration Security
		{
			get;
			set;
		}

		internal ClientLinkServiceConfiguration ClientLinkService
		{
			get;
			set;
		}

		public System.Net.IWebProxy Proxy
		{
			get;
			set;
		}

		/// <summary>
		/// Reads its settings from the application's config file.
		/// </summary>
		public ClientConfiguration()
		{
			String securityTokenServiceEndpoint = System.Configuration.ConfigurationManager.AppSettings["SecurityTokenServiceEndpoint"];
			String clientLinkServiceEndpoint = System.Configuration.ConfigurationManager.AppSettings["ClientLinkServiceEndpoint"];
			String certificateLocation = System.Configuration.ConfigurationManager.AppSettings["CertificateLocation"];
			String environmentName = System.Configuration.ConfigurationManager.AppSettings["ClientLinkEnvironment"];
			// Explicit settings win only when all three values are present. For example, with both
			// endpoints set but CertificateLocation empty, the code falls back to
			// ClientLinkEnvironment, and to PROD if that is empty too.
			if (!string.IsNullOrEmpty(securityTokenServiceEndpoint) && !string.IsNullOrEmpty(clientLinkServiceEndpoint) && !string.IsNullOrEmpty(certificateLocation))
			{
				ClientLinkService = new ClientLinkServiceConfiguration(clientLinkServiceEndpoint, "urn:getClientLink");
				// The location is an embedded resource path resolved by CertificateUtil, not a
				// file on disk.
				Security = new SecurityConfiguration(securityTokenServiceEndpoint, Util.CertificateUtil.GetCertificate(certificateLocation));
			}
			else
			{
				// Default used when ClientLinkEnvironment is missing or empty.
				Environment environment = Environment.PROD;
				if (!string.IsNullOrEmpty(environmentName))
				{
					// Enum.Parse is case-sensitive here and throws ArgumentException for an
					// unknown name; "Production" parses to the same value as PROD.
					environment = (Environment)Enum.Parse(typeof(Environment), environmentName);
				}
				// Any value outside the six handled branches leaves Security and ClientLinkService
				// null, so Build() then throws a NullReferenceException.
				SetConfigurationByEnvironment(environment);
			}
		}

		private void SetConfigurationByEnvironment(Environment environment)
		{
			// The development environment takes both endpoints from the settings and logs in
			// with a username and password.
			if (environment == Environment.DEV_CL_INTERNAL)
			{
				System.Collections.Specialized.NameValueCollection settings = System.Configuration.ConfigurationManager.AppSettings;
				// This login has no certificate, so Build takes its username/password branch. If
				// either setting is missing, Build throws "No security set."
				Security = new SecurityConfiguration(settings["SecurityTokenServiceEndpoint"], settings["ClientLinkUsername"], settings["ClientLinkPassword"]);
				ClientLinkService = new ClientLinkServiceConfiguration(settings["ClientLinkServiceEndpoint"], "urn:getClientLink");
			}
			else if (environment == Environment.FIT_CL_INTERNAL)
			{
				// FIT_CL_INTERNAL, UAT_CL_INTERNAL and UAT all load the UAT certificate; PROD and
				// PROD_CL_INTERNAL load the PROD one.
				Security = new SecurityConfiguration("http://fit-gateway.insurer.example/ElveRoSecurityTokenService/2.2.0.1.0/SecurityTokenService.svc/X509CertificateLogin", Util.CertificateUtil.GetCertificate("Security.Certs.UAT.valberel_uat.p12"));
				ClientLinkService = new ClientLinkServiceConfiguration("http://fit-gateway.insurer.example/ClientLinkService/1.0.0.0.0/ClientLink.svc", "urn:getClientLink");
			}
			else if (environment == Environment.UAT_CL_INTERNAL)
			{
				Security = new SecurityConfiguration("https://uat-gateway.insurer.example/ElveRoSecurityTokenService/2.2.0.1.0/SecurityTokenService.svc/X509CertificateLogin", Util.CertificateUtil.GetCertificate("Security.Certs.UAT.valberel_uat.p12"));
				ClientLinkService = new ClientLinkServiceConfiguration("https://uat-gateway.insurer.example/ClientLinkService/1.0.0.0.0/ClientLink.svc", "urn:getClientLink");
			}
			else if (environment == Environment.UAT)
			{
				Security = new SecurityConfiguration("https://elvero-uat.insurer.example/ElveRoSecurityTokenService/2.2.0.1.0/SecurityTokenService.svc/X509CertificateLogin", Util.CertificateUtil.GetCertificate("Security.Certs.UAT.valberel_uat.p12"));
				ClientLinkService = new ClientLinkServiceConfiguration("https://elvero-uat.insurer.example/ClientLinkService/1.0.0.0.0/ClientLink.svc", "urn:getClientLink");
			}
			else if (environment == Environment.PROD)
			{
				// Environment.Production has the same value as PROD, so it also lands in this
				// branch.
				Security = new SecurityConfiguration("https://elvero.insurer.example/ElveRoSecurityTokenService/2.2.0.1.0/SecurityTokenService.svc/X509CertificateLogin", Util.CertificateUtil.GetCertificate("Security.Certs.PROD.valberel_prod.p12"));
				ClientLinkService = new ClientLinkServiceConfiguration("https://elvero.insurer.example/ClientLinkService/1.0.0.0.0/ClientLink.svc", "urn:getClientLink");
			}
			else if (environment == Environment.PROD_CL_INTERNAL)
			{
				Security = new SecurityConfiguration("https://prod-gateway.insurer.example/ElveRoSecurityTokenService/2.2.0.1.0/SecurityTokenService.svc/X509CertificateLogin", Util.CertificateUtil.GetCertificate("Security.Certs.PROD.valberel_prod.p12"));
				ClientLinkService = new ClientLinkServiceConfiguration("https://prod-gateway.insurer.example/ClientLinkService/1.0.0.0.0/ClientLink.svc", "urn:getClientLink");
			}
		}

		/// <summary>
		/// Uses the same branch table as the fallback path; only DEV_CL_INTERNAL reads app
		/// settings.
		/// </summary>
		public ClientConfiguration(Environment environment)
		{
			SetConfigurationByEnvironment(environment);
		}

		/// <summary>
		/// Takes both parts as given; Build later needs a non-null Security, and requests need a
		/// non-null clientLinkService.
		/// </summary>
		public ClientConfiguration(SecurityConfiguration security, ClientLinkServiceConfiguration clientLinkService)
		{
			Security = security;
			ClientLinkService = clientLinkService;
		}

		/// <summary>
		/// The proxy string must be an absolute URI, or the Uri constructor throws
		/// UriFormatException.
		/// </summary>
		public ClientConfiguration WithProxy(string proxy)
		{
			return WithProxy(proxy, null, null, null);
		}

		public ClientConfiguration WithProxy(string proxy, string username, string password)
		{
			return WithProxy(proxy, username, password, null);
		}

		public ClientConfiguration WithProxy(string proxy, string username, string password, string domain)
		{
			// Setting UseDefaultCredentials makes the process's default credentials apply unless
			// explicit credentials replace them below.
			System.Net.WebProxy webProxy = new System.Net.WebProxy
			{
				UseDefaultCredentials = true,
				Address = new Uri(proxy)
			};
			// The domain is used only when username and password are both given. For example,
			// WithProxy(p, "u", null, "d") keeps the default credentials.
			if (username != null && password != null && domain != null)
			{
				webProxy.Credentials = new System.Net.NetworkCredential(username, password, domain);
			}
			else if (username != null && password != null)
			{
				webProxy.Credentials = new System.Net.NetworkCredential(username, password);
			}
			// Replaces any earlier proxy and returns this instance for chaining. Build passes the
			// proxy to the client, so WithProxy must be called before Build.
			Proxy = webProxy;
			return this;
		}

		/// <summary>
		/// A certificate takes priority over username/password. Each SecurityConfiguration
		/// constructor sets only one of them.
		/// </summary>
		public SyraNorClient Build()
		{
			ElveRoClient.Client client;
			if (Security.Certificate != null)
			{
				client = new ElveRoClient.Client(Security.Endpoint, Security.Certificate);
				if (Proxy != null)
				{
					client.Proxy = Proxy;
				}
			}
			else if (Security.Username != null && Security.Password != null)
			{
				client = new ElveRoClient.Client(Security.Endpoint, Security.Username, Security.Password);
				if (Proxy != null)
				{
					client.Proxy = Proxy;
				}
			}
			else
			{
				// Reached when Security has no certificate and lacks a username or a password.
				throw new Exception("No security set.");
			}
			return new SyraNorClient(client, this);
		}
	}
	/// <summary>
	/// Holds one login kind: either username/password or a certificate, chosen by the constructor.
	/// Their private setters keep that choice fixed, while Endpoint stays settable.
	/// </summary>
	public class SecurityConfiguration
	{
		public string Endpoint
		{
			get;
			set;
		}

		public string Username
		{
			get;
			private set;
		}

		public string Password
		{
			get;
			private set;
		}

		public System.Security.Cryptography.X509Certificates.X509Certificate2 Certificate
		{
			get;
			private set;
		}

		public SecurityConfiguration(string endpoint, string username, string password)
		{
			log.Debug("New SecurityConfiguration(username/password)");
			Endpoint = endpoint;
			Username = username;
			Password = password;
		}

		public SecurityConfiguration(string endpoint, System.Security.Cryptography.X509Certificates.X509Certificate2 certificate)
		{
			log.Debug("New SecurityConfiguration(certificate)");
			Endpoint = endpoint;
			Certificate = certificate;
		}

		private static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
	}
	/// <summary>
	/// Pairs the ClientLink service endpoint with the SOAP action that CreateRequestMessage puts on
	/// each request.
	/// </summary>
	public class ClientLinkServiceConfiguration
	{
		public const string DEFAULT_SOAP_ACTION = "urn:getClientLink";

		public string Endpoint
		{
			get;
			set;
		}

		public string SOAPAction
		{
			get;
			private set;
		}

		public ClientLinkServiceConfiguration(string serviceUrl, string action)
		{
			Endpoint = serviceUrl;
			SOAPAction = action;
		}
	}
}
namespace SyraNor.Client.ClientLink.Messages
{
	/// <summary>
	/// Plain carrier for the two text values read from the service reply.
	/// </summary>
	public class ClientLinkResponse
	{
		public string ClientLinkUrl
		{
			get;
			set;
		}

		public string RetrievalCode
		{
			get;
			set;
		}

		private static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
	}
}
namespace SyraNor.Client.ClientLink.Util
{
	internal class CertificateUtil
	{
		public static System.Security.Cryptography.X509Certificates.X509Certificate2 GetCertificate(string filename)
		{
			log.Debug(string.Format("GetCertificate({0})", filename));
			Assembly executingAssembly = Assembly.GetExecutingAssembly();
			// The resource name is the namespace prefix plus the given path, e.g.
			// "Security.Certs.PROD.valberel_prod.p12" becomes
			// "SyraNor.Client.ClientLink.Security.Certs.PROD.valberel_prod.p12". An unknown name
			// returns a null stream, and the next line then throws.
			Stream manifestResourceStream = executingAssembly.GetManifestResourceStream("SyraNor.Client.ClientLink." + filename);
			// The buffer is sized to the full resource length, and the certificate is built from
			// these in-memory bytes.
			byte[] certificateBytes = new byte[manifestResourceStream.Length];
			manifestResourceStream.Read(certificateBytes, 0, certificateBytes.Length);
			return new System.Security.Cryptography.X509Certificates.X509Certificate2(certificateBytes, "<certificate-password>");
		}

		private static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
	}
	/// <summary>
	/// StringWriter reports UTF-16 by default; overriding Encoding makes XmlSerializer write utf-8
	/// in the XML declaration.
	/// </summary>
	internal class Utf8StringWriter : StringWriter
	{
		public override Encoding Encoding
		{
			get
			{
				return Encoding.UTF8;
			}
		}
	}
	internal static class XmlSerializerExtension
	{
		/// <summary>
		/// Reads straight from the document's nodes through an XmlNodeReader, with no text
		/// round-trip.
		/// </summary>
		public static T Deserialize<T>(this System.Xml.XmlDocument xml)
		{
			System.Xml.Serialization.XmlSerializer xmlSerializer = new System.Xml.Serialization.XmlSerializer(typeof(T));
			T result = default(T);
			using (System.Xml.XmlNodeReader reader = new System.Xml.XmlNodeReader(xml.DocumentElement))
			{
				result = (T)xmlSerializer.Deserialize(reader);
				reader.Close();
			}
			return result;
		}

		public static T Deserialize<T>(this System.Xml.Linq.XDocument xml)
		{
			// Deserializes from the root element, so any declaration or other top-level nodes are
			// ignored.
			return DeserializeXElement<T>(xml.Root);
		}

		public static T Deserialize<T>(this System.Xml.Linq.XElement xml)
		{
			return DeserializeXElement<T>(xml);
		}

		/// <summary>
		/// The element is saved to a memory stream and read back through a standard XmlReader for
		/// XmlSerializer.
		/// </summary>
		private static T DeserializeXElement<T>(System.Xml.Linq.XElement xml)
		{
			System.Xml.Serialization.XmlSerializer xmlSerializer = new System.Xml.Serialization.XmlSerializer(typeof(T));
			T result = default(T);
			using (System.Xml.XmlReader xmlReader = System.Xml.XmlReader.Create(GetStream(xml)))
			{
				result = (T)xmlSerializer.Deserialize(xmlReader);
			}
			return result;
		}

		/// <summary>
		/// Any exception during serialization produces an empty string instead of propagating.
		/// </summary>
		public static string SerializeAsString<T>(this T obj)
		{
			try
			{
				string result = null;
				StringWriter stringWriter = new Utf8StringWriter();
				System.Xml.Serialization.XmlSerializer xmlSerializer = new System.Xml.Serialization.XmlSerializer(typeof(T));
				xmlSerializer.Serialize(stringWriter, obj);
				result = stringWriter.ToString();
				stringWriter.Close();
				return result;
			}
			catch
			{
				return string.Empty;
			}
		}

		public static System.Xml.Linq.XDocument SerializeAsXDocument<T>(this T o)
		{
			System.Xml.Serialization.XmlSerializer xmlSerializer = new System.Xml.Serialization.XmlSerializer(typeof(T));
			System.Xml.Linq.XDocument xDocument = new System.Xml.Linq.XDocument();
			// The writer is disposed before the document is returned, so the serialized content is
			// complete.
			using (System.Xml.XmlWriter w = xDocument.CreateWriter())
			{
				xmlSerializer.Serialize(w, o);
			}
			return xDocument;
		}

		public static System.Xml.Linq.XElement SerializeAsXElement<T>(this T o)
		{
			System.Xml.Serialization.XmlSerializer xmlSerializer = new System.Xml.Serialization.XmlSerializer(typeof(T));
			System.Xml.Linq.XDocument xDocument = new System.Xml.Linq.XDocument();
			using (System.Xml.XmlWriter w = xDocument.CreateWriter())
			{
				xmlSerializer.Serialize(w, o);
			}
			System.Xml.Linq.XElement root = xDocument.Root;
			// Detaching the root leaves it with no parent, so it can be nested into a new element
			// as the request body.
			root.Remove();
			return root;
		}

		private static Stream GetStream(System.Xml.Linq.XElement xElement)
		{
			Stream stream = new MemoryStream();
			xElement.Save(stream);
			// Rewinds the stream so the reader starts at the first byte that was written.
			stream.Seek(0L, SeekOrigin.Begin);
			return stream;
		}
	}
}
namespace SyraNor.Client.ClientLink
{
	/// <summary>
	/// Production is an alias with the same numeric value as PROD, so Enum.Parse accepts either
	/// name.
	/// </summary>
	public enum Environment
	{
		DEV_CL_INTERNAL,
		FIT_CL_INTERNAL,
		UAT_CL_INTERNAL,
		PROD_CL_INTERNAL,
		UAT,
		PROD,
		Production = PROD
	}
	/// <summary>
	/// Abstraction over SyraNorClient for obtaining a client link from a quote, broker, initiator
	/// id and optional partner sections.
	/// </summary>
	public interface ISyraNorClient
	{
		Messages.ClientLinkResponse GetClientLink(string initiatorId, Quotes.QuariNia.Interfaces.IQuote quote, Quotes.QuariNia.Contacts.Broker broker, IDictionary<string, IDictionary<string, object>> partnerInformation);
	}
}
