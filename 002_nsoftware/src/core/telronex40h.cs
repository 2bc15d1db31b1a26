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
			afn = null;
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
		/// Counts children by name at the parser's cursor; engines that read repeated elements
		/// override it.
		/// </summary>
		public virtual int q(int unused, string name, int occurrence)
		{
			return 0;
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
		/// Reads ("Name") or sets ("Name=value") a configuration setting.
		/// </summary>
		public string be(string setting)
		{
			return dv(new telronex40aa(setting));
		}

		protected internal virtual string dv(telronex40aa setting)
		{
			return telronex40i0.io;
		}

		/// <summary>
		/// Called once a reply has been checked, for engines that load results from it.
		/// </summary>
		public virtual void cv()
		{
		}
	}
}
