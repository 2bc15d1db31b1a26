// What the HTTP stand-ins in stubs/ (the storefront import service, UPS, FedEx, USPS) share: each
// listens on 127.0.0.1:<port> and answers every request on a pool thread in its own Handle.
using System;
using System.Net;
using System.Threading;

namespace Stubs
{
    public abstract class HttpStandIn
    {
        protected readonly int port;
        HttpListener listener;
        Thread loop;

        protected HttpStandIn(int port)
        {
            this.port = port;
        }

        public void Start()
        {
            listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            loop = new Thread(Serve) { IsBackground = true };
            loop.Start();
        }

        public void Stop()
        {
            listener.Close();
            loop.Join();
        }

        void Serve()
        {
            while (true)
            {
                HttpListenerContext ctx;
                try { ctx = listener.GetContext(); }
                catch (Exception) { return; }  // the listener was closed
                ThreadPool.QueueUserWorkItem(_ => Handle(ctx));
            }
        }

        protected abstract void Handle(HttpListenerContext ctx);
    }
}
