using System;
using System.IO;
using System.Net;
using System.Security.Cryptography;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml;
using log4net;

namespace CytaFen
{
	/// <summary>
	/// Licence checks, command set download and version.xml reading, through the licence server
	/// (the NetsimAccess SOAP service). Its address is the appSettings key "NetsimAccessUrl" of the
	/// calling program and defaults to this machine.
	/// </summary>
	public class Activation
	{
		private static readonly ILog log = LogManager.GetLogger(typeof(Activation));

		public const string DefaultNetsimAccessUrl = "http://127.0.0.1:8731/netsimaccess.asmx";

		public enum ProxyMethodEnum
		{
			AUTOMATIC,
			MANUAL,
			DIRECT
		}

		private IWebProxy _proxy;

		// Read from the config file itself: under Mono the first SOAP client hands ConfigurationManager's
		// sections to System.Web, which doesn't see a config file other than the entry program's.
		private readonly string _netsimAccessUrl = (System.Configuration.ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.None).AppSettings.Settings["NetsimAccessUrl"] ?? new System.Configuration.KeyValueConfigurationElement("", DefaultNetsimAccessUrl)).Value;

		/// <summary>
		/// An empty host clears the proxy. Returns false when the host is not a valid address.
		/// </summary>
		public bool setWebProxy(string host, string user, string password, string domain, string bypassList)
		{
			if (string.IsNullOrEmpty(host))
			{
				clearProxy();
				return true;
			}
			try
			{
				WebProxy proxy = new WebProxy(new Uri(host));
				proxy.Credentials = new NetworkCredential(user, password, domain);
				if (!string.IsNullOrEmpty(bypassList))
					proxy.BypassList = bypassList.Split(';');
				_proxy = proxy;
				return true;
			}
			catch (Exception ex)
			{
				log.Info("Could not set proxy " + host + ": " + ex.Message);
				return false;
			}
		}

		public void clearProxy()
		{
			_proxy = null;
		}

		/// <summary>
		/// True when the licence server answers its version request.
		/// </summary>
		public bool testWebConnection()
		{
			try
			{
				return !string.IsNullOrEmpty(createClient().getAssemblyVersion());
			}
			catch (Exception ex)
			{
				log.Info("Connection test failed: " + ex.Message);
				return false;
			}
		}

		/// <summary>
		/// Returns the server's answer code (1 = authorized). A call that fails returns 6, the
		/// unspecified error. The last argument is passed as false by every caller and not used.
		/// </summary>
		public int isAuthorized(string user, string password, string sku, bool isDemo)
		{
			try
			{
				return createClient().isAuthorizedForContent2(user, password, Encryption.getRijndaelKey(), sku);
			}
			catch (Exception ex)
			{
				log.Info("Authorization request failed: " + ex.Message);
				return 6;
			}
		}

		/// <summary>
		/// True when the local command set is missing or its hash differs from the server's.
		/// A failed server call reaches the caller.
		/// </summary>
		public bool commandSetNeedsUpdate(string pathToCommandSet, string sku, Encryption.HashAlgorithmEnum hashingAlgorithm, bool isDemo)
		{
			if (!File.Exists(pathToCommandSet))
				return true;
			byte[] serverHash = createClient().getCommandDatabaseHash(sku);
			HashAlgorithm hashAlg;
			if (hashingAlgorithm == Encryption.HashAlgorithmEnum.sha2)
				hashAlg = SHA256.Create();
			else if (hashingAlgorithm == Encryption.HashAlgorithmEnum.SHA1)
				hashAlg = SHA1.Create();
			else
				hashAlg = MD5.Create();
			byte[] localHash = hashAlg.ComputeHash(File.ReadAllBytes(pathToCommandSet));
			return serverHash == null || Convert.ToBase64String(serverHash) != Convert.ToBase64String(localHash);
		}

		/// <summary>
		/// Writes the command set the server sends to the path. A failed server call reaches the caller.
		/// </summary>
		public bool retrieveCommandSet(string user, string password, string sku, string pathToCommandSet, bool isDemo)
		{
			byte[] commandSet = createClient().retrieveCommandSet(user, password, Encryption.getRijndaelKey(), sku);
			if (commandSet == null || commandSet.Length == 0)
				return false;
			File.WriteAllBytes(pathToCommandSet, commandSet);
			return true;
		}

		public string getVersionXmlElement(string pathToVersionXml, string element)
		{
			return getVersionXmlElement(pathToVersionXml, element, "");
		}

		/// <summary>
		/// Decrypts the version file (made for this machine and activation key) and returns the
		/// text of the first element with that name, or null when there is none.
		/// </summary>
		public string getVersionXmlElement(string pathToVersionXml, string element, string activationKey)
		{
			byte[] xmlBytes = new Encryption().getDecryptedBytes(pathToVersionXml, activationKey);
			XmlDocument doc = new XmlDocument();
			doc.LoadXml(System.Text.Encoding.UTF8.GetString(xmlBytes).TrimEnd('\0'));
			XmlNodeList nodes = doc.GetElementsByTagName(element);
			return nodes.Count > 0 ? nodes[0].InnerText : null;
		}

		private NetsimAccessClient createClient()
		{
			NetsimAccessClient client = new NetsimAccessClient();
			client.Url = _netsimAccessUrl;
			client.Proxy = _proxy;
			return client;
		}

		/// <summary>
		/// Client for the few licence server methods that Activation calls.
		/// </summary>
		[WebServiceBinding(Name = "NetsimAccessSoap", Namespace = Ns)]
		internal class NetsimAccessClient : SoapHttpClientProtocol
		{
			private const string Ns = "http://tempuri.org/Selnero.TE.Services/NetsimAccess";

			[SoapDocumentMethod(Ns + "/isAuthorizedForContent2", RequestNamespace = Ns, ResponseNamespace = Ns)]
			public int isAuthorizedForContent2(string username, string password, [System.Xml.Serialization.XmlElement(DataType = "base64Binary")] byte[] uniqueKey, string sku)
			{
				return (int)Invoke("isAuthorizedForContent2", new object[] { username, password, uniqueKey, sku })[0];
			}

			[SoapDocumentMethod(Ns + "/getCommandDatabaseHash2", RequestElementName = "getCommandDatabaseHash2", RequestNamespace = Ns, ResponseElementName = "getCommandDatabaseHash2Response", ResponseNamespace = Ns)]
			[return: System.Xml.Serialization.XmlElement("getCommandDatabaseHash2Result", DataType = "base64Binary")]
			public byte[] getCommandDatabaseHash(string sku)
			{
				return (byte[])Invoke("getCommandDatabaseHash", new object[] { sku })[0];
			}

			[SoapDocumentMethod(Ns + "/retrieveCommandSet", RequestNamespace = Ns, ResponseNamespace = Ns)]
			[return: System.Xml.Serialization.XmlElement(DataType = "base64Binary")]
			public byte[] retrieveCommandSet(string userName, string password, [System.Xml.Serialization.XmlElement(DataType = "base64Binary")] byte[] uniqueKey, string sku)
			{
				return (byte[])Invoke("retrieveCommandSet", new object[] { userName, password, uniqueKey, sku })[0];
			}

			[SoapDocumentMethod(Ns + "/getAssemblyVersion", RequestNamespace = Ns, ResponseNamespace = Ns)]
			public string getAssemblyVersion()
			{
				return (string)Invoke("getAssemblyVersion", new object[0])[0];
			}
		}
	}
}
