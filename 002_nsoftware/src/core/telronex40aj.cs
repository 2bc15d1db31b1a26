using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Text;
using System.Xml;

namespace nsoftware.core
{
	/// <summary>
	/// HTTP and XML base of the generic request engine: sends a GET or a POST with the post data,
	/// content type and other headers, follows redirects as asked, keeps the status line, headers
	/// and reply, raises the HTTP and parse events, and parses the reply into a document that the
	/// XPath members walk.
	/// </summary>
	internal class telronex40aj : telronex40g6
	{
		/// <summary>
		/// Set by a send that leaves the connection open.
		/// </summary>
		protected internal bool aqo;
		/// <summary>
		/// The error an event handler raised (telronex40i0.t), which the flag of the same name in
		/// telronex40g6 would otherwise hide here.
		/// </summary>
		protected internal new object t
		{
			get { return ((telronex40i0)this).t; }
			set { ((telronex40i0)this).t = value; }
		}

		private telronex40k doc = new telronex40k();
		private string xpath = "";
		private string errorPath = "";
		private bool buildDom = true;
		private bool validate = true;
		private int redirects;
		private string method = "";
		private string contentType = "";
		private string localFile = "";
		private string localHost = "";
		private string otherHeaders = "";
		private byte[] postData = new byte[0];
		private long limit;
		private bool connected;
		private string statusLine = "";
		private string replyHeaders = "";
		private j2cs.telronex40j headers = new j2cs.telronex40j();
		private byte[] reply = new byte[0];
		private HttpWebRequest pending;

		public telronex40aj(object parent, object context)
		{
		}

		// Events, raised to the engine that owns the exchange.
		public virtual void cb(int statusCode, string description) { }
		public virtual void cc(string connectionEvent, int statusCode, string description, string url) { }
		public virtual void cd(string location, bool[] accept) { }
		public virtual void ce(int statusCode, string description) { }
		public virtual void cf(string field, string value) { }
		public virtual void cg(string name, string value, string expires, string domain, string path, bool secure) { }
		public virtual void ch(string httpVersion, int statusCode, string description) { }
		public virtual void ci(byte[] text) { }
		public virtual void cj(string text) { }
		public virtual void ck(string ns, string element, string qualifiedName, bool isEmpty) { }
		public virtual void cl(string element) { }
		public virtual void cm(string prefix) { }
		public virtual void cn(string entity, string[] value) { }
		public virtual void co(string text) { }
		public virtual void cp(string text) { }
		public virtual void cq(string text) { }
		public virtual void cr(string sectionId, string text) { }
		public virtual void cs(string ns, string element, string qualifiedName, bool isEmpty) { }
		public virtual void ct(string element) { }
		public virtual void cu(string prefix, string uri) { }

		// Request settings.
		public bool p() { return buildDom; }
		public void c(bool value) { buildDom = value; }
		public bool r() { return validate; }
		public void a(bool value) { validate = value; }
		public int ce() { return redirects; }
		public void aq(int value) { redirects = value; }
		public string co() { return method; }
		public void a3(string value) { method = value ?? ""; }
		public string cf() { return contentType; }
		public void @as(string value) { contentType = value ?? ""; }
		public string db() { return localFile; }
		public void a5(string value) { localFile = value ?? ""; }
		public string dd() { return localHost; }
		public void a8(string value) { localHost = value ?? ""; }
		public string cd() { return otherHeaders; }
		public void ax(string value) { otherHeaders = value ?? ""; }
		public byte[] ca() { return postData; }
		public void a(byte[] value) { postData = value ?? new byte[0]; }
		public long cq() { return limit; }
		public void b(long value) { limit = value; }
		public bool d3() { return connected; }
		public bool ci() { return pending == null; }

		// The last reply.
		public string cg() { return statusLine; }
		public string cy() { return replyHeaders; }
		public j2cs.telronex40j ch() { return headers; }
		public byte[] c4() { return reply; }

		/// <summary>
		/// Clears the request: method, content type, other headers and post data.
		/// </summary>
		public void cb()
		{
			method = "";
			contentType = "";
			otherHeaders = "";
			postData = new byte[0];
		}

		/// <summary>
		/// Clears the parsed document and puts the parser settings back to their defaults.
		/// </summary>
		public void cr()
		{
			doc.ac();
			xpath = "";
			errorPath = "";
			buildDom = true;
			validate = true;
		}

		/// <summary>
		/// Closes the connection and puts the transport settings and the last reply back to their
		/// defaults.
		/// </summary>
		public void b()
		{
			i();
			redirects = 0;
			localFile = "";
			localHost = "";
			limit = 0;
			afo = 60;
			statusLine = "";
			replyHeaders = "";
			headers.Clear();
			reply = new byte[0];
		}

		/// <summary>
		/// Ends the exchange: the connection closes.
		/// </summary>
		public void i()
		{
			if (connected)
			{
				connected = false;
				ce(0, "OK");
			}
		}

		public void Dispose()
		{
			i();
		}

		/// <summary>
		/// Events are raised while a request runs, on the caller's thread; none wait in a queue.
		/// </summary>
		public void ek()
		{
		}

		/// <summary>
		/// Stops the request that is running.
		/// </summary>
		public void b1()
		{
			HttpWebRequest request = pending;
			if (request != null) request.Abort();
		}

		public virtual void b9(string url)
		{
			Send("GET", url);
		}

		public void ca(string url)
		{
			Send("POST", url);
		}

		/// <summary>
		/// One exchange with the server, redirects included. An HTTP error status is raised with
		/// the status as its code once the reply is kept; a reply that is not well-formed XML is
		/// raised while Validate is set and reported as an error event otherwise; the text found
		/// at XErrorPath is raised as the server's error.
		/// </summary>
		private void Send(string verb, string url)
		{
			statusLine = "";
			replyHeaders = "";
			headers.Clear();
			reply = new byte[0];
			doc.ac();
			xpath = "";
			t = null;
			try
			{
				for (int hop = 0; ; hop++)
				{
					HttpWebRequest request = (HttpWebRequest)WebRequest.Create(url);
					request.Method = bd(method) > 0 ? method : verb;
					request.AllowAutoRedirect = false;
					request.KeepAlive = afq;
					request.CookieContainer = new CookieContainer();
					a(request);
					if (bd(localHost) > 0)
					{
						IPAddress local = Dns.GetHostAddresses(localHost)[0];
						request.ServicePoint.BindIPEndPointDelegate = delegate { return new IPEndPoint(local, 0); };
					}
					if (bd(contentType) > 0) request.ContentType = contentType;
					foreach (string line in otherHeaders.Split(new char[] { '\r', '\n' }, StringSplitOptions.RemoveEmptyEntries))
					{
						int colon = line.IndexOf(':');
						if (colon > 0) request.Headers[line.Substring(0, colon).Trim()] = line.Substring(colon + 1).Trim();
					}
					pending = request;
					if (request.Method != "GET" && request.Method != "HEAD")
					{
						request.ContentLength = postData.Length;
						using (Stream output = request.GetRequestStream())
						{
							output.Write(postData, 0, postData.Length);
						}
					}
					HttpWebResponse response;
					try
					{
						response = (HttpWebResponse)request.GetResponse();
					}
					catch (WebException ex)
					{
						response = ex.Response as HttpWebResponse;
						if (response == null) throw new telronex40eh(ex, 301, "Unable to reach " + url + ": " + ex.Message);
					}
					using (response)
					{
						connected = true;
						cb(0, "OK");
						cc("Connected", 0, "OK", url);
						int code = (int)response.StatusCode;
						string version = "HTTP/" + response.ProtocolVersion.ToString(2);
						statusLine = version + " " + code + " " + response.StatusDescription;
						ch(version, code, response.StatusDescription);
						string location = response.Headers["Location"];
						headers.Clear();
						replyHeaders = "";
						foreach (string field in response.Headers.AllKeys)
						{
							telronex40bu header = new telronex40bu();
							header.b(field);
							header.a(response.Headers[field]);
							headers.Add(header);
							replyHeaders += field + ": " + header.a() + "\r\n";
							cf(field, header.a());
						}
						foreach (Cookie cookie in response.Cookies)
						{
							cg(cookie.Name, cookie.Value, cookie.Expires == DateTime.MinValue ? "" : cookie.Expires.ToUniversalTime().ToString("R"), cookie.Domain, cookie.Path, cookie.Secure);
						}
						if (code >= 300 && code < 400 && location != null)
						{
							// Always (1) follows, SameScheme (2) only to the same scheme; the
							// Redirect handler has the last word.
							Uri next = new Uri(new Uri(url), location);
							bool[] accept = new bool[] { redirects == 1 || redirects == 2 && next.Scheme == new Uri(url).Scheme };
							cd(next.AbsoluteUri, accept);
							if (accept[0] && hop < 20)
							{
								url = next.AbsoluteUri;
								if (code != 307 && code != 308) verb = "GET";
								continue;
							}
						}
						reply = Read(response);
						if (code >= 400)
						{
							throw new telronex40eh(code, "HTTP protocol error. " + code + " " + response.StatusDescription);
						}
					}
					break;
				}
			}
			catch (telronex40eh)
			{
				i();
				throw;
			}
			catch (Exception ex)
			{
				i();
				throw new telronex40eh(ex, 301, "Unable to send the request to " + url + ": " + ex.Message);
			}
			finally
			{
				pending = null;
			}
			aqo = afq;
			if (bd(localFile) > 0)
			{
				try
				{
					j2cs.FileOutputStream file = new j2cs.FileOutputStream(localFile);
					file.bc(reply);
					file.b6();
				}
				catch (IOException ex)
				{
					throw new telronex40eh(ex, 343, "Unable to write " + localFile + ": " + ex.Message);
				}
			}
			Parse(reply);
			if (bd(errorPath) > 0 && doc.h(errorPath))
			{
				d(errorPath);
				throw new telronex40eh(527, doc.u());
			}
		}

		private byte[] Read(HttpWebResponse response)
		{
			MemoryStream data = new MemoryStream();
			using (Stream input = response.GetResponseStream())
			{
				input.CopyTo(data);
			}
			if (limit > 0 && limit < data.Length) data.SetLength(limit);
			return data.ToArray();
		}

		/// <summary>
		/// Raises the parse events for the reply and keeps it as the document (when BuildDOM is
		/// set), with the XPath at its root.
		/// </summary>
		private void Parse(byte[] data)
		{
			if (data.Length == 0) return;
			doc.f(buildDom);
			doc.d(validate);
			doc.r(Encoding.UTF8.GetString(data).TrimStart('\uFEFF'));
			if (doc.h("/")) xpath = "/";
			XmlTextReader reader = new XmlTextReader(new MemoryStream(data));
			reader.EntityHandling = EntityHandling.ExpandCharEntities;
			reader.DtdProcessing = DtdProcessing.Parse;
			reader.XmlResolver = null;
			reader.WhitespaceHandling = WhitespaceHandling.All;
			Stack<List<string>> scopes = new Stack<List<string>>();
			try
			{
				while (reader.Read())
				{
					switch (reader.NodeType)
					{
						case XmlNodeType.Element:
							bool empty = reader.IsEmptyElement;
							List<string> declared = new List<string>();
							for (bool more = reader.MoveToFirstAttribute(); more; more = reader.MoveToNextAttribute())
							{
								if (reader.Name == "xmlns" || reader.Prefix == "xmlns")
								{
									declared.Add(reader.Prefix == "xmlns" ? reader.LocalName : "");
									cu(declared[declared.Count - 1], reader.Value);
								}
							}
							reader.MoveToElement();
							cs(reader.NamespaceURI, reader.LocalName, reader.Name, empty);
							scopes.Push(declared);
							if (empty) goto case XmlNodeType.EndElement;
							break;
						case XmlNodeType.EndElement:
							ck(reader.NamespaceURI, reader.LocalName, reader.Name, reader.IsEmptyElement);
							foreach (string prefix in scopes.Pop()) cm(prefix);
							break;
						case XmlNodeType.Text:
							ci(j2cs.telronex40f.a(reader.Value));
							break;
						case XmlNodeType.EntityReference:
							string[] value = new string[] { "" };
							cn(reader.Name, value);
							ci(j2cs.telronex40f.a(value[0]));
							break;
						case XmlNodeType.Whitespace:
						case XmlNodeType.SignificantWhitespace:
							co(reader.Value);
							break;
						case XmlNodeType.CDATA:
							cr("CDATA", reader.Value);
							break;
						case XmlNodeType.Comment:
							cj(reader.Value);
							break;
						case XmlNodeType.XmlDeclaration:
						case XmlNodeType.ProcessingInstruction:
							cq(reader.Name + " " + reader.Value);
							break;
						case XmlNodeType.DocumentType:
							cp("DOCTYPE " + reader.Name + " " + reader.Value);
							break;
					}
				}
			}
			catch (XmlException ex)
			{
				if (validate) throw new telronex40eh(ex, 202, "The reply is not well-formed XML: " + ex.Message);
				ds(202, "The reply is not well-formed XML: " + ex.Message);
			}
		}

		// The document, at the XPath.
		public string n() { return xpath; }
		public string l() { return errorPath; }
		public void e(string value) { errorPath = value ?? ""; }

		/// <summary>
		/// Moves to the path ("/a/b[2]", "[1]", ".." ...); an empty path only clears it.
		/// </summary>
		public void d(string path)
		{
			if (bd(path) > 0) doc.o(path);
			xpath = path ?? "";
		}

		public string k() { return doc.x(); }
		public string g() { return doc.u(); }
		public string m() { return doc.y(); }
		public string h() { return doc.s() == null ? "" : doc.s().NamespaceURI; }
		public string e() { return doc.s() == null ? "" : doc.s().Prefix; }

		public string o()
		{
			XmlNode node = doc.s();
			return node != null && node.ParentNode is XmlElement ? node.ParentNode.Name : "";
		}

		/// <summary>
		/// The attribute's value on the element at the XPath, "" when it has none.
		/// </summary>
		public string c(string name)
		{
			XmlElement element = doc.s() as XmlElement;
			return element == null ? "" : element.GetAttribute(name);
		}

		/// <summary>
		/// Attributes of the element at the XPath, namespace declarations left out.
		/// </summary>
		public j2cs.telronex40j q()
		{
			j2cs.telronex40j list = new j2cs.telronex40j();
			XmlElement element = doc.s() as XmlElement;
			if (element != null)
			{
				foreach (XmlAttribute attribute in element.Attributes)
				{
					if (attribute.Name != "xmlns" && attribute.Prefix != "xmlns") list.Add(attribute);
				}
			}
			return list;
		}

		/// <summary>
		/// Child elements of the element at the XPath.
		/// </summary>
		public j2cs.telronex40j f()
		{
			j2cs.telronex40j list = new j2cs.telronex40j();
			XmlNode node = doc.s();
			if (node != null)
			{
				foreach (XmlNode child in node.ChildNodes)
				{
					if (child is XmlElement) list.Add(child);
				}
			}
			return list;
		}

		/// <summary>
		/// Namespaces in scope at the XPath, as prefix and URI, the nearest declaration first.
		/// </summary>
		public j2cs.telronex40j j()
		{
			j2cs.telronex40j list = new j2cs.telronex40j();
			List<string> seen = new List<string>();
			for (XmlNode node = doc.s(); node is XmlElement; node = node.ParentNode)
			{
				foreach (XmlAttribute attribute in node.Attributes)
				{
					string prefix = attribute.Prefix == "xmlns" ? attribute.LocalName : attribute.Name == "xmlns" ? "" : null;
					if (prefix == null || seen.Contains(prefix)) continue;
					seen.Add(prefix);
					telronex40bu item = new telronex40bu();
					item.b(prefix);
					item.a(attribute.Value);
					list.Add(item);
				}
			}
			return list;
		}
	}
}
