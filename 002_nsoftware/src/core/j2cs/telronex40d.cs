/*
 * Holds a file path and checks whether that file exists. The static a opens a FileStream on any
 * path with the given mode, access and sharing.
 */
using System.IO;

namespace nsoftware.core.j2cs
{
	/// <summary>
	/// A file by its path.
	/// </summary>
	internal class telronex40d
	{
		private string path;

		public telronex40d(string path)
		{
			this.path = path;
		}

		public string c()
		{
			return path;
		}

		public bool e()
		{
			return File.Exists(path);
		}

		public static Stream a(string path, FileMode mode, FileAccess access, FileShare share)
		{
			return new FileStream(path, mode, access, share);
		}
	}
}
