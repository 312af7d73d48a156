/*
 * Talks to an HTTP locker service whose base URL comes from the application settings. It creates a
 * locker id within a group, posts data into that locker, reads the data back, and opens a browser
 * link that carries the id. Each request sends the given authorizationBase64 as the Authorization
 * header value exactly as passed, and getAuthorizationBase64 produces such a value from a user and
 * a password. Failures are logged and turned into a null or false result.
 */
using System;
using System.Net;
using System.IO;
using Common_Base.Config;
using Common_Base.Application;

namespace Common_UI.Util
{
	public class LockerUtil
	{
		public static string AUTHORIZATION_BASE64_OBVARA = "<AUTHORIZATION_BASE64_PLACEHOLDER_1>";
		public static string AUTHORIZATION_BASE64_SYRANOR = "<AUTHORIZATION_BASE64_PLACEHOLDER_2>";
		
		public static string getAuthorizationBase64(string user, string password)
		{
			// Base64 of the UTF-8 bytes of "user:password". For example, user "u" and password "p"
			// give "u:p", the bytes 75 3A 70, and the result "dTpw". No scheme prefix is added.
			return Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(user + ":" + password));
		}
		
		/// <summary>
		/// Returns the response body as the new locker id. It returns null when the status is not
		/// OK or a request fails. HttpWebRequest.GetResponse throws WebException for error status
		/// codes, so such responses end in the catch block.
		/// </summary>
		public static string getLockerId(string lockerGroup, string authorizationBase64)
		{
			string strResponseData = null;
			string urlLocker = ConfigManager.getInstance().getApplicationSettings().getUrlLocker();
			try
			{
				// Makes sure there is exactly one slash between the setting and the path, so that
				// a base ending in "…/locker" becomes "…/locker/create/g1/" for group g1.
				if (!urlLocker.EndsWith("/"))
				{
					urlLocker += "/";
				}
				// The group name is inserted as given, without escaping, so it must be valid
				// inside a URL path.
				urlLocker += "create/" + lockerGroup + "/";
				
				HttpWebRequest request = (HttpWebRequest) WebRequest.Create(urlLocker);
				request.Method = "GET";
				request.Headers.Add("Authorization", authorizationBase64);

				using (HttpWebResponse response = ((HttpWebResponse) request.GetResponse()))
				if (response != null)
				{
					if (response.StatusCode == HttpStatusCode.OK)
					{
						StreamReader strReader = new StreamReader(response.GetResponseStream());
						strResponseData = strReader.ReadToEnd();
					}				
				}
				return strResponseData;
			}
			catch (Exception ex)
			{
				AppContextProvider.getApplicationContext().getLogger().error("===== Exception in getLockerId =====" + ex);
				AppContextProvider.getApplicationContext().getLogger().error("urlLocker: " + urlLocker);
				AppContextProvider.getApplicationContext().getLogger().error("Exception: " + ex);
				AppContextProvider.getApplicationContext().getLogger().error("InnerException: " + ex.InnerException);
				return strResponseData;
			}
		}
		
		/// <summary>
		/// Posts the UTF-8 bytes of data to the locker's input. It returns true only when the
		/// response status is 200 OK.
		/// </summary>
		public static bool putData(string data, string lockerGroup, string lockerId, string authorizationBase64)
		{
			string urlLocker = ConfigManager.getInstance().getApplicationSettings().getUrlLocker();
			byte[] arr = System.Text.Encoding.UTF8.GetBytes(data);
			try
			{
				if (!urlLocker.EndsWith("/"))
				{
					urlLocker += "/";
				}
				urlLocker += "put/" + lockerGroup + "/" + lockerId + "/input";
				
				HttpWebRequest request = (HttpWebRequest) WebRequest.Create(urlLocker);
				request.Method = "POST";
				request.ContentType = "application/x-www-form-urlencoded";
				request.Headers.Add("Authorization", authorizationBase64);
				// ContentLength must equal the number of bytes, not characters, and must be set
				// before GetRequestStream. For example, "ä" is one character but two bytes.
				request.ContentLength = arr.Length;

				// write data
				Stream dataStream = request.GetRequestStream();
				dataStream.Write(arr, 0, arr.Length);
				// Closing the request stream completes the body before GetResponse sends the
				// request.
				dataStream.Close();
				
				using (HttpWebResponse response = (HttpWebResponse) request.GetResponse())
				if (response != null)
				{
					if (response.StatusCode == HttpStatusCode.OK)
					{
						return true;
					}
					else
					{
						return false;
					}
				}
				else
				{
					return false;
				}
			}
			catch (Exception ex)
			{
				AppContextProvider.getApplicationContext().getLogger().error("===== Exception in getLockerId =====" + ex);
				AppContextProvider.getApplicationContext().getLogger().error("urlLocker: " + urlLocker);
				AppContextProvider.getApplicationContext().getLogger().error("Exception: " + ex);
				AppContextProvider.getApplicationContext().getLogger().error("InnerException: " + ex.InnerException);
				return false;
			}
		}
		
		/// <summary>
		/// Reads from the same "{group}/{id}/input" path that putData writes to, using the "get/"
		/// prefix. It returns the body, or null when the status is not OK or on error.
		/// </summary>
		public static string getData(string lockerGroup, string lockerId, string authorizationBase64)
		{
			string strResponseData = null;
			string urlLocker = ConfigManager.getInstance().getApplicationSettings().getUrlLocker();
			try
			{
				if (!urlLocker.EndsWith("/"))
				{
					urlLocker += "/";
				}
				urlLocker += "get/" + lockerGroup + "/" + lockerId + "/input";
				
				HttpWebRequest request = (HttpWebRequest) WebRequest.Create(urlLocker);
				request.Method = "GET";
				request.Headers.Add("Authorization", authorizationBase64);

				HttpWebResponse response = ((HttpWebResponse) request.GetResponse());
				if (response != null)
				{
					if (response.StatusCode == HttpStatusCode.OK)
					{
						StreamReader strReader = new StreamReader(response.GetResponseStream());
						strResponseData = strReader.ReadToEnd();
					}
				}
				return strResponseData;
			}
			catch (Exception ex)
			{
				AppContextProvider.getApplicationContext().getLogger().error("===== Exception in getLockerId =====" + ex);
				AppContextProvider.getApplicationContext().getLogger().error("urlLocker: " + urlLocker);
				AppContextProvider.getApplicationContext().getLogger().error("Exception: " + ex);
				AppContextProvider.getApplicationContext().getLogger().error("InnerException: " + ex.InnerException);
				return strResponseData;
			}
		}
		
		/// <summary>
		/// Runs create, then put, then open, in that order. The result of putData is ignored and
		/// the link is opened in every case. If no id was obtained, the null id joins as an empty
		/// string, giving "?locker=" with no value.
		/// </summary>
		public static void openUrlWithLocker(string lockerGroup, string data, string url, string authorizationBase64)
		{
			string lockerId = getLockerId(lockerGroup, authorizationBase64);
			if (lockerId != null)
			{
				putData(data, lockerGroup, lockerId, authorizationBase64);
			}
			ExternProzessStarter.openLink(url + "?locker=" + lockerId);
		}
	}
}
