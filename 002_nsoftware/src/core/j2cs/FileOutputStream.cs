using System;
using System.IO;
namespace nsoftware.core.j2cs
{
	internal class FileOutputStream:telronex40l
	{
		internal FileOutputStream(telronex40d file):this(file.c(), false)
		{
		}
		
		internal FileOutputStream(System.String path):this(path, false)
		{
		}
		internal FileOutputStream(System.String path, bool append):this(path, append, System.IO.FileShare.None)
		{
		}
		
		internal FileOutputStream(System.String path, bool append, System.IO.FileShare share)
		{
			try
			{
				// Create truncates an existing file; Append keeps its content and writes at the
				// end.
				this.fj = telronex40d.a(path, append?System.IO.FileMode.Append:System.IO.FileMode.Create, System.IO.FileAccess.Write, share);
			}
			catch (System.Exception X)
			{
				// Every failure becomes an IOException, with the original kept as the inner
				// exception.
				throw new System.IO.IOException(X.Message, X);
			}
		}
	}
}
