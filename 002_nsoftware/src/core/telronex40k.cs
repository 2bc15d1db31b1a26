using System;
using System.Xml;

namespace nsoftware.core
{
	/// <summary>
	/// Reply document with a cursor. Paths are absolute ("/A/B") or relative to the cursor, made
	/// of element names, "[n]" for the n-th child element whatever its name (from 1), "name[n]"
	/// for the n-th child of that name, and ".." for the parent.
	/// </summary>
	internal class telronex40k
	{
		private XmlDocument doc;
		private XmlNode cur;
		private bool dom = true;
		private bool validate = true;

		public telronex40k()
		{
		}

		/// <summary>
		/// The owner and lock object the engines pass are not needed by this reader.
		/// </summary>
		public telronex40k(object owner, object context)
		{
		}

		/// <summary>
		/// Clears the document.
		/// </summary>
		public void ac()
		{
			doc = null;
			cur = null;
		}

		/// <summary>
		/// Clears the document before a new reply is loaded.
		/// </summary>
		public void t()
		{
			ac();
		}

		public void f(bool buildDom)
		{
			dom = buildDom;
		}

		/// <summary>
		/// Whether text must be well-formed; the parser always requires it, so only the flag is
		/// kept.
		/// </summary>
		public void d(bool validateInput)
		{
			validate = validateInput;
		}

		/// <summary>
		/// Parses the text; with f(false) no document is kept. Text that is not well-formed leaves no document, which h() then
		/// reports for every path.
		/// </summary>
		public void r(string text)
		{
			ac();
			XmlDocument parsed = new XmlDocument();
			try
			{
				parsed.LoadXml(text ?? "");
			}
			catch (XmlException)
			{
				return;
			}
			doc = parsed;
			cur = dom ? parsed : null;
		}

		private XmlNode find(string path)
		{
			if (doc == null || cur == null) return null;
			XmlNode node = path.StartsWith("/") ? doc : cur;
			// "/" alone is the root element.
			if (path.Trim('/').Length == 0 && path.Length > 0) return doc.DocumentElement;
			foreach (string step in path.Split(new char[] { '/' }, StringSplitOptions.RemoveEmptyEntries))
			{
				if (step == "..")
				{
					node = node.ParentNode;
				}
				else if (step != ".")
				{
					string name = step;
					int n = 1;
					int open = step.IndexOf('[');
					if (open >= 0 && step.EndsWith("]"))
					{
						if (!int.TryParse(step.Substring(open + 1, step.Length - open - 2), out n)) return null;
						name = step.Substring(0, open);
					}
					XmlNode found = null;
					foreach (XmlNode child in node.ChildNodes)
					{
						if (child.NodeType == XmlNodeType.Element && (name.Length == 0 || child.Name == name) && --n == 0)
						{
							found = child;
							break;
						}
					}
					node = found;
				}
				if (node == null) return null;
			}
			return node;
		}

		/// <summary>
		/// True when the path leads to an element; the cursor stays where it is.
		/// </summary>
		public bool h(string path)
		{
			return find(path) != null;
		}

		/// <summary>
		/// Moves the cursor along the path.
		/// </summary>
		public void o(string path)
		{
			XmlNode node = find(path);
			if (node == null)
			{
				throw new telronex40eh(201, "XPath not found: " + path);
			}
			cur = node;
		}

		/// <summary>
		/// Number of child elements under the cursor.
		/// </summary>
		public int o()
		{
			int count = 0;
			if (cur != null)
			{
				foreach (XmlNode child in cur.ChildNodes)
				{
					if (child.NodeType == XmlNodeType.Element) count++;
				}
			}
			return count;
		}

		/// <summary>
		/// Name of the element under the cursor.
		/// </summary>
		public string r()
		{
			return cur == null || cur is XmlDocument ? "" : cur.Name;
		}

		/// <summary>
		/// Name of the index-th attribute (from 0) of the element under the cursor, null when it
		/// has none.
		/// </summary>
		public string b(int index)
		{
			XmlAttributeCollection attributes = cur == null ? null : cur.Attributes;
			return attributes == null || index >= attributes.Count ? null : attributes[index].Name;
		}

		/// <summary>
		/// Value of the index-th attribute (from 0) of the element under the cursor.
		/// </summary>
		public string c(int index)
		{
			XmlAttributeCollection attributes = cur == null ? null : cur.Attributes;
			return attributes == null || index >= attributes.Count ? null : attributes[index].Value;
		}

		/// <summary>
		/// Markup of the element at the path, "" when there is none; the cursor stays.
		/// </summary>
		public string g(string path)
		{
			XmlNode node = find(path);
			return node == null ? "" : node.OuterXml;
		}

		/// <summary>
		/// Text of the element under the cursor.
		/// </summary>
		public string u()
		{
			return cur == null ? "" : cur.InnerText;
		}

		/// <summary>
		/// Name of the element under the cursor without its prefix.
		/// </summary>
		public string x()
		{
			return cur == null || cur is XmlDocument ? "" : cur.LocalName;
		}

		/// <summary>
		/// The element under the cursor with all it holds, as XML text.
		/// </summary>
		public string y()
		{
			return cur == null ? "" : cur.OuterXml;
		}

		/// <summary>
		/// The node under the cursor, or null without a document.
		/// </summary>
		public XmlNode s()
		{
			return cur;
		}

		/// <summary>
		/// Path of the cursor from the root, "/" at the root.
		/// </summary>
		public string ae()
		{
			string path = "";
			for (XmlNode node = cur; node != null && !(node is XmlDocument); node = node.ParentNode)
			{
				path = "/" + node.Name + path;
			}
			return path.Length == 0 ? "/" : path;
		}
	}
}
