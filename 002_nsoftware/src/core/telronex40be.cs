using System;
using System.Text;

namespace nsoftware.core
{
	/// <summary>
	/// Mutable text value behind most engine fields. Binary content (a decoded label image) is
	/// held one byte per char, so c() hands the same bytes back.
	/// </summary>
	internal class telronex40be : ICloneable
	{
		protected internal StringBuilder v = new StringBuilder();

		public string a()
		{
			return v.ToString();
		}

		public void m(string value)
		{
			v.Length = 0;
			v.Append(value);
		}

		public void a(telronex40be value)
		{
			m(value.a());
		}

		public void g()
		{
			v.Length = 0;
		}

		public int e()
		{
			return v.Length;
		}

		public void k(string value)
		{
			v.Append(value);
		}

		public void c(char value)
		{
			v.Append(value);
		}

		public void f(int value)
		{
			v.Append(value);
		}

		/// <summary>
		/// Equal to the given text, ignoring case ("ca" matches "CA").
		/// </summary>
		public bool n(string value)
		{
			return string.Compare(a(), value ?? "", StringComparison.OrdinalIgnoreCase) == 0;
		}

		/// <summary>
		/// Index of the text at or after start, or -1 when it does not occur there.
		/// </summary>
		public int c(string value, int start)
		{
			if (start < 0 || start > v.Length) return -1;
			return a().IndexOf(value, start, StringComparison.Ordinal);
		}

		public int g(string value)
		{
			return a().IndexOf(value, StringComparison.Ordinal);
		}

		/// <summary>
		/// Keeps the characters from start up to, not including, end; out-of-range bounds are
		/// clipped, and an end before start leaves the value empty.
		/// </summary>
		public void a(int start, int end)
		{
			start = Math.Max(0, Math.Min(start, v.Length));
			end = Math.Max(start, Math.Min(end, v.Length));
			m(a().Substring(start, end - start));
		}

		/// <summary>
		/// Replaces the base64 text held here by the bytes it encodes; text that is not base64
		/// is kept as it is.
		/// </summary>
		public void f()
		{
			try
			{
				b(Convert.FromBase64String(a()));
			}
			catch (FormatException)
			{
			}
		}

		public byte[] c()
		{
			return Encoding.GetEncoding(28591).GetBytes(a());
		}

		public void b(byte[] value)
		{
			g();
			c(value);
		}

		public void c(byte[] value)
		{
			k(value == null ? "" : Encoding.GetEncoding(28591).GetString(value));
		}

		/// <summary>
		/// Appends the value URL-encoded, as a query or form field carries it.
		/// </summary>
		public void h(object value)
		{
			k(Uri.EscapeDataString(Convert.ToString(value) ?? ""));
		}

		/// <summary>
		/// URL-encodes the text held here.
		/// </summary>
		public void h()
		{
			m(Uri.EscapeDataString(a()));
		}

		/// <summary>
		/// The value as a whole number, 0 when it is not one.
		/// </summary>
		public int b()
		{
			int number;
			return int.TryParse(a().Trim(), out number) ? number : 0;
		}

		/// <summary>
		/// Keeps the characters from start on.
		/// </summary>
		public void b(int start)
		{
			m(e(start));
		}

		/// <summary>
		/// The characters from start on, "" past the end.
		/// </summary>
		public string e(int start)
		{
			return start < 0 || start >= v.Length ? "" : a().Substring(start);
		}

		/// <summary>
		/// Index of the character, or -1.
		/// </summary>
		public int b(char value)
		{
			return a().IndexOf(value);
		}

		/// <summary>
		/// Index of the character at or after start, or -1.
		/// </summary>
		public int a(char value, int start)
		{
			if (start < 0 || start > v.Length) return -1;
			return a().IndexOf(value, start);
		}

		/// <summary>
		/// Replaces the value by the first count characters of the text.
		/// </summary>
		public void b(string value, int count)
		{
			g();
			d(value, count);
		}

		/// <summary>
		/// Appends the first count characters of the text.
		/// </summary>
		public void d(string value, int count)
		{
			value = value ?? "";
			k(value.Length > count ? value.Substring(0, count) : value);
		}

		/// <summary>
		/// Trims white space at both ends.
		/// </summary>
		public void d()
		{
			m(a().Trim());
		}

		/// <summary>
		/// Trims the character at both ends.
		/// </summary>
		public void a(char value)
		{
			m(a().Trim(value));
		}

		/// <summary>
		/// Equal to the given text, case counting.
		/// </summary>
		public bool f(string value)
		{
			return a() == (value ?? "");
		}

		// The readable names the plain holders (AccountInfo, PersonName ...) know this class by.
		public string get() { return a(); }
		public void assign(string value) { m(value); }
		public int assign(byte[] value) { b(value); return e(); }
		public void clear() { g(); }
		public void append(string value) { k(value); }
		public int size() { return e(); }
		public int findString(string value) { return g(value); }
		public void subset(int start, int end) { a(start, end); }
		public void remove(int count) { b(count); }
		public byte[] getBytes() { return c(); }

		/// <summary>
		/// Digits after the decimal point: "0.00" has 2, "7" none.
		/// </summary>
		public int getDecimals()
		{
			int dot = a().IndexOf('.');
			return dot < 0 ? 0 : v.Length - dot - 1;
		}

		/// <summary>
		/// The character at index.
		/// </summary>
		public char c(int index)
		{
			return v[index];
		}

		/// <summary>
		/// Whether the text ends with the given text.
		/// </summary>
		public bool l(string value)
		{
			return a().EndsWith(value ?? "", StringComparison.Ordinal);
		}

		/// <summary>
		/// Index of the last occurrence of the text, or -1.
		/// </summary>
		public int j(string value)
		{
			return a().LastIndexOf(value, StringComparison.Ordinal);
		}

		/// <summary>
		/// Keeps the first length characters.
		/// </summary>
		public void a(int length)
		{
			a(0, length);
		}

		/// <summary>
		/// Equal to the given text, ignoring case.
		/// </summary>
		public bool e(string value)
		{
			return n(value);
		}

		public object Clone()
		{
			telronex40be copy = (telronex40be)MemberwiseClone();
			copy.v = new StringBuilder(a());
			return copy;
		}
	}
}
