// Stands in for the mail server that dataSync's SendEmail / SendShipEmail reach with
// System.Net.Mail.SmtpClient. It speaks the plain SMTP a client needs (HELO/EHLO, MAIL FROM,
// RCPT TO, DATA, RSET, NOOP, QUIT) on 127.0.0.1 and stores each message it accepts, headers and
// body as received (dot-unstuffed), as one .eml file with a unique name in the given folder.
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace Smtp
{
    public class SmtpServer
    {
        static readonly Encoding Raw = Encoding.GetEncoding(28591);  // every byte kept as it came
        readonly string dir;
        TcpListener listener;
        Thread loop;
        int count;

        // Port 0 takes a free port; Port then tells which.
        public SmtpServer(int port, string dir)
        {
            this.dir = dir;
            listener = new TcpListener(IPAddress.Loopback, port);
        }

        public int Port { get { return ((IPEndPoint)listener.LocalEndpoint).Port; } }

        public void Start()
        {
            Directory.CreateDirectory(dir);
            listener.Start();
            loop = new Thread(Serve) { IsBackground = true };
            loop.Start();
        }

        public void Stop()
        {
            listener.Stop();
            loop.Join();
        }

        void Serve()
        {
            while (true)
            {
                TcpClient c;
                try { c = listener.AcceptTcpClient(); }
                catch (Exception) { return; }  // the listener was stopped
                new Thread(() => Session(c)) { IsBackground = true }.Start();
            }
        }

        void Session(TcpClient c)
        {
            using (c)
            using (var s = c.GetStream())
            using (var r = new StreamReader(s, Raw))
            using (var w = new StreamWriter(s, Raw) { NewLine = "\r\n", AutoFlush = true })
            {
                try
                {
                    string from = null;
                    int rcpts = 0;
                    w.WriteLine("220 127.0.0.1 SMTP ready");
                    string line;
                    while ((line = r.ReadLine()) != null)
                    {
                        string verb = (line.Length < 4 ? line : line.Substring(0, 4)).ToUpperInvariant();
                        if (verb == "HELO" || verb == "EHLO") { from = null; rcpts = 0; w.WriteLine("250 127.0.0.1"); }
                        else if (line.StartsWith("MAIL FROM:", StringComparison.OrdinalIgnoreCase)) { from = line.Substring(10).Trim(); rcpts = 0; w.WriteLine("250 OK"); }
                        else if (line.StartsWith("RCPT TO:", StringComparison.OrdinalIgnoreCase))
                        {
                            if (from == null) w.WriteLine("503 MAIL FROM first");
                            else { rcpts++; w.WriteLine("250 OK"); }
                        }
                        else if (verb == "DATA")
                        {
                            if (rcpts == 0) { w.WriteLine("503 RCPT TO first"); continue; }
                            w.WriteLine("354 End data with <CR><LF>.<CR><LF>");
                            var msg = new StringBuilder();
                            while ((line = r.ReadLine()) != null && line != ".")
                                msg.Append(line.StartsWith(".") ? line.Substring(1) : line).Append("\r\n");
                            if (line == null) return;
                            w.WriteLine("250 OK queued as " + Store(msg.ToString()));
                            from = null;
                            rcpts = 0;
                        }
                        else if (verb == "RSET") { from = null; rcpts = 0; w.WriteLine("250 OK"); }
                        else if (verb == "NOOP") w.WriteLine("250 OK");
                        else if (verb == "QUIT") { w.WriteLine("221 Bye"); return; }
                        else w.WriteLine("500 Command not recognised");
                    }
                }
                catch (IOException) { }  // the client went away
            }
        }

        // Written under a temporary name first, so a reader of the folder never sees half a message.
        string Store(string msg)
        {
            string name = DateTime.UtcNow.ToString("yyyyMMdd-HHmmss-fff") + "-" + Interlocked.Increment(ref count) + "-" + Guid.NewGuid().ToString("N").Substring(0, 8) + ".eml";
            string tmp = Path.Combine(dir, name + ".tmp");
            File.WriteAllText(tmp, msg, Raw);
            File.Move(tmp, Path.Combine(dir, name));
            return name;
        }
    }
}
