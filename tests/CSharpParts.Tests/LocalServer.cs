using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Net;
using System.Reflection;
using System.Text;
using System.Threading;

namespace CSharpParts.Tests
{
    /// <summary>HTTP server on this machine for the tests: answers each request with Reply and keeps what it received.</summary>
    public sealed class LocalServer : IDisposable
    {
        public readonly List<string> Requests = new List<string>();
        public Func<string, string> Reply = body => "";
        private readonly HttpListener listener = new HttpListener();

        static LocalServer()
        {
            // Under Mono the first SOAP proxy made in the runner's AppDomain swaps in the web
            // configuration system, which then reads the runner's own config file: put the
            // test assembly's one back, once, before any test talks to a server.
            FieldInfo f = typeof(ConfigurationManager).GetField("configSystem", BindingFlags.NonPublic | BindingFlags.Static);
            object own = f?.GetValue(null);
            new WincogeXml.WincogeSRV.WebService().Dispose();
            f?.SetValue(null, own);
        }

        public LocalServer(string prefix)
        {
            listener.Prefixes.Add(prefix);
            listener.Start();
            new Thread(Serve) { IsBackground = true }.Start();
        }

        private void Serve()
        {
            while (listener.IsListening)
            {
                HttpListenerContext ctx;
                try { ctx = listener.GetContext(); } catch { return; }
                string body = new StreamReader(ctx.Request.InputStream).ReadToEnd();
                string request = ctx.Request.HttpMethod + " " + ctx.Request.RawUrl + " " + ctx.Request.Headers["Authorization"] + "\n" + body;
                lock (Requests) Requests.Add(request);
                byte[] reply = Encoding.UTF8.GetBytes(Reply(request));
                ctx.Response.ContentType = reply.Length > 0 && reply[0] == '<' ? "text/xml; charset=utf-8" : "application/json";
                ctx.Response.OutputStream.Write(reply, 0, reply.Length);
                ctx.Response.Close();
            }
        }

        public void Dispose()
        {
            listener.Close();
        }
    }
}
