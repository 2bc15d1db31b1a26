// Start command of the SMTP stand-in (see SmtpServer.cs):
//   mono Smtp.exe [--port 2525] [--dir mail]
using System;
using System.Threading;

namespace Smtp
{
    static class Program
    {
        static int Main(string[] args)
        {
            int port = 2525;
            string dir = "mail";
            for (int i = 0; i + 1 < args.Length; i += 2)
            {
                switch (args[i])
                {
                    case "--port": port = int.Parse(args[i + 1]); break;
                    case "--dir": dir = args[i + 1]; break;
                    default: Console.Error.WriteLine("Unknown option " + args[i]); return 2;
                }
            }
            var server = new SmtpServer(port, dir);
            server.Start();
            Console.WriteLine("SMTP on 127.0.0.1:" + server.Port + ", messages in " + System.IO.Path.GetFullPath(dir));
            var stop = new ManualResetEvent(false);
            Console.CancelKeyPress += (s, e) => { e.Cancel = true; stop.Set(); };
            stop.WaitOne();
            server.Stop();
            return 0;
        }
    }
}
