using System;
using System.IO;
using System.Net;
using System.Text;

namespace nsoftware.core
{
	/// <summary>
	/// HTTP and XML base of the carrier engines: posts the request text to the server, keeps the
	/// reply, parses it into ap and looks values up in it, and writes result files.
	/// </summary>
	internal class telronex40h : telronex40g6
	{
		public telronex40k ap = new telronex40k();
		/// <summary>
		/// Lookups with an index filled into the path.
		/// </summary>
		protected internal telronex40cc afn = new telronex40cc();
		/// <summary>
		/// Whether d(file, content) may replace an existing file.
		/// </summary>
		public bool ar = true;
		private telronex40be afd = new telronex40be();
		private telronex40be afe = new telronex40be();
		private long afp;

		public telronex40h(object component, object context)
		{
			afc = component as telronex40bj;
		}

		/// <summary>
		/// Largest reply kept, in bytes; 0 keeps all of it.
		/// </summary>
		public void b(long limit)
		{
			afp = limit;
		}

		public void d(telronex40be postData)
		{
			afd.a(postData);
		}

		public string b2()
		{
			return afe.a();
		}

		/// <summary>
		/// Clears the post data and the reply of the last exchange.
		/// </summary>
		public void cx()
		{
			afd.g();
			afe.g();
			agz = null;
			afp = 0L;
			afq = false;
		}

		public void Dispose()
		{
			o(false);
		}

		/// <summary>
		/// Posts the post data to url and keeps the reply for b2(). Failures to connect and HTTP
		/// error statuses throw.
		/// </summary>
		public void ca(string url)
		{
			afe.g();
			try
			{
				HttpWebRequest request = (HttpWebRequest)WebRequest.Create(url);
				request.Method = "POST";
				request.KeepAlive = afq;
				request.ContentType = "application/x-www-form-urlencoded";
				a(request);
				byte[] body = afd.c();
				request.ContentLength = body.Length;
				using (Stream output = request.GetRequestStream())
				{
					output.Write(body, 0, body.Length);
				}
				using (HttpWebResponse response = (HttpWebResponse)request.GetResponse())
				{
					Read(response);
				}
			}
			catch (WebException ex)
			{
				HttpWebResponse response = ex.Response as HttpWebResponse;
				if (response == null)
				{
					throw new telronex40eh(ex, 301, "Unable to reach " + url + ": " + ex.Message);
				}
				using (response)
				{
					Read(response);
				}
				throw new telronex40eh(ex, (int)response.StatusCode, "HTTP protocol error. " + (int)response.StatusCode + " " + response.StatusDescription);
			}
			catch (telronex40eh)
			{
				throw;
			}
			catch (Exception ex)
			{
				throw new telronex40eh(ex, 301, "Unable to send the request to " + url + ": " + ex.Message);
			}
		}

		private void Read(HttpWebResponse response)
		{
			MemoryStream data = new MemoryStream();
			using (Stream input = response.GetResponseStream())
			{
				input.CopyTo(data);
			}
			byte[] bytes = data.ToArray();
			int length = afp > 0 && afp < bytes.Length ? (int)afp : bytes.Length;
			afe.m(Encoding.UTF8.GetString(bytes, 0, length));
		}

		/// <summary>
		/// Text at the path in the reply, or "" when the reply has no such element.
		/// </summary>
		public string aq(string path)
		{
			if (!ap.h(path)) return "";
			ap.o(path);
			return ap.u();
		}

		public string b(string path, string subPath)
		{
			return aq(path + subPath);
		}

		/// <summary>
		/// Text at subPath under the child element at index (from 0) of path.
		/// </summary>
		public string a(string path, int index, string subPath)
		{
			return aq(path + "[" + (index + 1) + "]" + subPath);
		}

		/// <summary>
		/// Position (from 1) among the children of path of the occurrence-th child called name,
		/// 0 when there is none.
		/// </summary>
		public int c(string path, string name, int occurrence)
		{
			if (!ap.h(path)) return 0;
			ap.o(path);
			return q(0, name, occurrence);
		}

		/// <summary>
		/// Position (from 1) of the occurrence-th child called name under the cursor, or under
		/// the cursor's child at position parent when parent is above 0; 0 when there is none.
		/// The cursor ends where it started.
		/// </summary>
		public virtual int q(int parent, string name, int occurrence)
		{
			if (parent > 0)
			{
				if (!ap.h("[" + parent + "]")) return 0;
				ap.o("[" + parent + "]");
			}
			int found = 0;
			for (int index = 1, matches = 0; found == 0 && index <= ap.o(); index++)
			{
				ap.o("[" + index + "]");
				if (f(ap.r(), name) == 0 && ++matches == occurrence) found = index;
				ap.o("..");
			}
			if (parent > 0) ap.o("..");
			return found;
		}

		/// <summary>
		/// Number of children called name under path.
		/// </summary>
		public int c(string path, string name)
		{
			int count = 0;
			while (ap.h(path + "/" + name + "[" + (count + 1) + "]")) count++;
			return count;
		}

		/// <summary>
		/// Number of children called name under the child at position (from 1) of path.
		/// </summary>
		public int b(string path, string name, int position)
		{
			return c(path + "[" + position + "]", name);
		}

		/// <summary>
		/// Text at subPath under the child at index (from 0) of the child at index (from 0) of
		/// path.
		/// </summary>
		public string a(string path, int index, int subIndex, string subPath)
		{
			return aq(path + "[" + (index + 1) + "]/[" + (subIndex + 1) + "]" + subPath);
		}

		/// <summary>
		/// Position (from 1) of the occurrence-th child called name under the parser's cursor.
		/// </summary>
		public int d(string name, int occurrence)
		{
			return q(0, name, occurrence);
		}

		public string b(string path, int index, int subIndex, string subPath)
		{
			return a(path, index, subIndex, subPath);
		}

		/// <summary>
		/// Appends the markup of the child at subPosition of the child at position (both from 1)
		/// of path.
		/// </summary>
		public void a(string path, telronex40be target, int position, int subPosition)
		{
			target.k(ap.g(path + "[" + position + "]/[" + subPosition + "]"));
		}

		/// <summary>
		/// Text of the child at position (from 1) of path.
		/// </summary>
		public string e(string path, int position)
		{
			return aq(path + "[" + position + "]");
		}

		/// <summary>
		/// Text at the path, "%i" in it standing for index + 1.
		/// </summary>
		public string c(string path, int index)
		{
			return aq(path.Replace("%i", (index + 1).ToString()));
		}

		/// <summary>
		/// Appends the markup of the child at position (from 1) of path, element and all.
		/// </summary>
		public void a(string path, telronex40be target, int position)
		{
			target.k(ap.g(path + "[" + position + "]"));
		}

		/// <summary>
		/// The markup of the element at path, element and all; throws when there is none.
		/// </summary>
		public void c(string path, telronex40be target)
		{
			if (!ap.h(path)) throw new telronex40eh(201, "XPath not found: " + path);
			target.m(ap.g(path));
		}

		/// <summary>
		/// An amount such as "120.5" in hundredths (12050); text that is no number counts 0.
		/// </summary>
		public int c(telronex40be amount)
		{
			decimal value;
			if (!decimal.TryParse(amount.a().Trim(), System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, out value)) return 0;
			return (int)Math.Round(value * 100);
		}

		/// <summary>
		/// Writes hundredths as an amount with two decimals, 12050 as "120.50".
		/// </summary>
		public void b(int hundredths, telronex40be amount)
		{
			amount.m((hundredths / 100m).ToString("0.00", System.Globalization.CultureInfo.InvariantCulture));
		}

		/// <summary>
		/// Writes hundredths of a gram as kilograms with three decimals, 113500 as "1.135".
		/// </summary>
		public void a(int value, telronex40be weight)
		{
			weight.m((value / 100000m).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture));
		}

		public void a(telronex40be target, string value)
		{
			target.m(value);
		}

		/// <summary>
		/// Writes the content's bytes to the file. An empty file name writes nothing; an existing
		/// file is replaced only while ar (Overwrite) is set.
		/// </summary>
		public void d(string file, telronex40be content)
		{
			if (bd(file) == 0) return;
			if (!ar && File.Exists(file))
			{
				throw new telronex40eh(342, "File already exists: " + file);
			}
			try
			{
				File.WriteAllBytes(file, content.c());
			}
			catch (Exception ex)
			{
				throw new telronex40eh(ex, 343, "Unable to write " + file + ": " + ex.Message);
			}
		}

		/// <summary>
		/// Called once a reply has been checked, for engines that load results from it.
		/// </summary>
		public virtual void cv()
		{
		}
	}
}
