// Stand-in web server for the stand-in site in stubs/etie (the tax agency's e-file services and
// the postal address API). Mono's own xsp4 4.2 fails to start on this Mono (it needs TLS types
// that Mono.Security no longer has), so this small host serves the same ASP.NET site: it listens
// on 127.0.0.1 with HttpListener and hands each request to ASP.NET (System.Web.Hosting), which
// runs the .asmx and .ashx files. start-services.sh builds it with mcs into <site>/bin.
// Usage: mono EtieHost.exe <site folder> <port>
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Threading;
using System.Web;
using System.Web.Hosting;

namespace EtieStandIn
{
    [Serializable]
    public class HostRequest
    {
        public string Verb, Page, Query, Remote;
        public int Port;
        public Dictionary<string, string> Headers = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
        public byte[] Body;
    }

    [Serializable]
    public class HostResponse
    {
        public int Status = 200;
        public string StatusText = "OK";
        public List<KeyValuePair<string, string>> Headers = new List<KeyValuePair<string, string>>();
        public byte[] Body;
    }

    // Lives in the ASP.NET application domain and runs one request there.
    public class Host : MarshalByRefObject
    {
        public override object InitializeLifetimeService() { return null; }

        public HostResponse Process(HostRequest request)
        {
            var worker = new WorkerRequest(request);
            HttpRuntime.ProcessRequest(worker);
            worker.Done.WaitOne();
            return worker.Result;
        }

        static Host host;
        static string root;

        static void Main(string[] args)
        {
            root = Path.GetFullPath(args[0]);
            var listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + int.Parse(args[1]) + "/");
            listener.Start();
            Console.WriteLine("Serving " + root + " on http://127.0.0.1:" + args[1] + "/");
            while (true)
            {
                HttpListenerContext context = listener.GetContext();
                ThreadPool.QueueUserWorkItem(_ => Serve(context));
            }
        }

        static void Serve(HttpListenerContext context)
        {
            HttpListenerResponse response = context.Response;
            try
            {
                var request = new HostRequest
                {
                    Verb = context.Request.HttpMethod,
                    Page = Uri.UnescapeDataString(context.Request.Url.AbsolutePath).TrimStart('/'),
                    Query = context.Request.Url.Query.TrimStart('?'),
                    Remote = context.Request.RemoteEndPoint.Address.ToString(),
                    Port = context.Request.Url.Port
                };
                foreach (string name in context.Request.Headers.AllKeys)
                    request.Headers[name] = context.Request.Headers[name];
                using (var body = new MemoryStream())
                {
                    context.Request.InputStream.CopyTo(body);
                    request.Body = body.ToArray();
                }
                HostResponse result;
                try
                {
                    result = Application().Process(request);
                }
                catch (AppDomainUnloadedException)
                {
                    // ASP.NET restarted its domain: make a new one and run the request again.
                    host = null;
                    result = Application().Process(request);
                }
                response.StatusCode = result.Status;
                response.StatusDescription = result.StatusText;
                foreach (var header in result.Headers)
                {
                    if (header.Key.Equals("Content-Type", StringComparison.OrdinalIgnoreCase)) response.ContentType = header.Value;
                    else if (!header.Key.Equals("Content-Length", StringComparison.OrdinalIgnoreCase)
                        && !header.Key.Equals("Transfer-Encoding", StringComparison.OrdinalIgnoreCase)
                        && !header.Key.Equals("Connection", StringComparison.OrdinalIgnoreCase))
                        response.AddHeader(header.Key, header.Value);
                }
                response.ContentLength64 = result.Body.Length;
                response.OutputStream.Write(result.Body, 0, result.Body.Length);
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine(ex);
                response.StatusCode = 500;
            }
            finally
            {
                response.Close();
            }
        }

        static readonly object hostLock = new object();

        static Host Application()
        {
            lock (hostLock)
            {
                if (host == null) host = (Host)ApplicationHost.CreateApplicationHost(typeof(Host), "/", root);
                return host;
            }
        }
    }

    // Hands one HostRequest to ASP.NET and gathers what it answers.
    class WorkerRequest : SimpleWorkerRequest
    {
        readonly HostRequest request;
        readonly MemoryStream output = new MemoryStream();
        public readonly HostResponse Result = new HostResponse();
        public readonly ManualResetEvent Done = new ManualResetEvent(false);

        public WorkerRequest(HostRequest request) : base(request.Page, request.Query, TextWriter.Null)
        {
            this.request = request;
        }

        // The page's own path, also when it lies in a subfolder (the base class would take that
        // for path info).
        public override string GetUriPath() { return "/" + request.Page; }
        public override string GetFilePath() { return "/" + request.Page; }
        public override string GetPathInfo() { return ""; }
        public override string GetFilePathTranslated() { return Path.Combine(HttpRuntime.AppDomainAppPath, request.Page); }
        public override string GetHttpVerbName() { return request.Verb; }
        public override string GetRemoteAddress() { return request.Remote; }
        public override int GetLocalPort() { return request.Port; }
        public override string GetKnownRequestHeader(int index) { return GetUnknownRequestHeader(GetKnownRequestHeaderName(index)); }

        public override string GetUnknownRequestHeader(string name)
        {
            string value;
            return request.Headers.TryGetValue(name, out value) ? value : null;
        }

        public override string[][] GetUnknownRequestHeaders()
        {
            var headers = new List<string[]>();
            foreach (var header in request.Headers)
                if (GetKnownRequestHeaderIndex(header.Key) < 0) headers.Add(new[] { header.Key, header.Value });
            return headers.ToArray();
        }

        public override byte[] GetPreloadedEntityBody() { return request.Body; }
        public override int GetPreloadedEntityBodyLength() { return request.Body.Length; }
        public override int GetTotalEntityBodyLength() { return request.Body.Length; }
        public override bool IsEntireEntityBodyIsPreloaded() { return true; }
        public override int ReadEntityBody(byte[] buffer, int size) { return 0; }

        public override void SendStatus(int statusCode, string statusDescription)
        {
            Result.Status = statusCode;
            Result.StatusText = statusDescription;
        }

        public override void SendKnownResponseHeader(int index, string value)
        {
            SendUnknownResponseHeader(GetKnownResponseHeaderName(index), value);
        }

        public override void SendUnknownResponseHeader(string name, string value)
        {
            Result.Headers.Add(new KeyValuePair<string, string>(name, value));
        }

        public override void SendResponseFromMemory(byte[] data, int length) { output.Write(data, 0, length); }

        public override void SendResponseFromFile(string filename, long offset, long length)
        {
            using (var file = File.OpenRead(filename))
            {
                file.Seek(offset, SeekOrigin.Begin);
                var buffer = new byte[length];
                output.Write(buffer, 0, file.Read(buffer, 0, buffer.Length));
            }
        }

        public override void SendResponseFromFile(IntPtr handle, long offset, long length)
        {
            throw new NotSupportedException();
        }

        public override void FlushResponse(bool finalFlush) { }

        public override void EndOfRequest()
        {
            Result.Body = output.ToArray();
            Done.Set();
        }
    }
}
