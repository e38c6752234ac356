// Stand-in for the payment terminal's local REST service and the cloud payment-link service that
// 003_RallaDor calls: one HTTP server on 127.0.0.1 (port from the command line, 8085 by default)
// that answers both from the state kept by Terminal and Cloud.
using System;
using System.IO;
using System.Net;
using System.Text;
using System.Threading;
using Newtonsoft.Json;

namespace Pelnovan
{
    public sealed class PelnovanServer : IDisposable
    {
        readonly HttpListener listener = new HttpListener();
        readonly Terminal terminal = new Terminal();
        readonly Cloud cloud = new Cloud();
        readonly TextWriter log;

        public PelnovanServer(int port, TextWriter log = null)
        {
            this.log = log;
            listener.Prefixes.Add($"http://127.0.0.1:{port}/");
            listener.Start();
            new Thread(Serve) { IsBackground = true }.Start();
        }

        void Serve()
        {
            while (true)
            {
                HttpListenerContext ctx;
                try { ctx = listener.GetContext(); } catch (Exception) { return; }
                int status = 200;
                object reply;
                string path = ctx.Request.Url.AbsolutePath;
                try
                {
                    string body = new StreamReader(ctx.Request.InputStream, Encoding.UTF8).ReadToEnd();
                    reply = path.StartsWith("/api/") ? cloud.Handle(path, body, ctx.Request.Headers["Authorization"], out status) : terminal.Handle(path, body);
                    if (reply == null) status = 404;
                }
                catch (Exception ex) { status = 500; reply = new { HasError = true, Message = ex.Message }; }
                log?.WriteLine($"{DateTime.Now:HH:mm:ss} POST {path} -> {status}");
                byte[] bytes = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(reply));
                ctx.Response.StatusCode = status;
                ctx.Response.ContentType = "application/json";
                ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
                ctx.Response.Close();
            }
        }

        public void Dispose() => listener.Close();

        static void Main(string[] args)
        {
            int port = args.Length > 0 ? int.Parse(args[0]) : 8085;
            using (new PelnovanServer(port, Console.Out))
            {
                Console.WriteLine($"Pelnovan stand-in on http://127.0.0.1:{port}/ (terminal {Terminal.SerialNo}, cashier {Terminal.User})");
                Thread.Sleep(Timeout.Infinite);
            }
        }
    }
}
