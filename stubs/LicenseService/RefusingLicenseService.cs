// Stand-in for the product's licence service (none can be had here): it refuses every request
// with an error code, so no licence is ever issued.
using System;
using System.IO;
using System.Net;
using System.Text;

namespace Pridelio.LicenseService
{
    public class RefusingLicenseService : IDisposable
    {
        public const int ErrorCode = 2;
        public const int ErrorSubCode = 0;

        private readonly HttpListener _listener = new HttpListener();

        public RefusingLicenseService(string prefix)
        {
            _listener.Prefixes.Add(prefix);
            _listener.Start();
            _listener.BeginGetContext(OnRequest, null);
        }

        private void OnRequest(IAsyncResult ar)
        {
            HttpListenerContext context;
            try
            {
                context = _listener.EndGetContext(ar);
                _listener.BeginGetContext(OnRequest, null);
            }
            catch (Exception)
            {
                return; // stopped
            }

            using (var request = new MemoryStream())
            {
                context.Request.InputStream.CopyTo(request);
                Console.WriteLine("{0} {1}: {2} bytes, refused", context.Request.HttpMethod, context.Request.Url, request.Length);
            }

            byte[] body = Encoding.UTF8.GetBytes(string.Format(
                "<Error Code=\"{0}\" SubCode=\"{1}\">The licence service refused the request.</Error>", ErrorCode, ErrorSubCode));
            context.Response.StatusCode = 403;
            context.Response.ContentType = "text/xml";
            context.Response.ContentLength64 = body.Length;
            context.Response.OutputStream.Write(body, 0, body.Length);
            context.Response.Close();
        }

        public void Dispose()
        {
            _listener.Close();
        }

        private static void Main(string[] args)
        {
            string prefix = args.Length > 0 ? args[0] : "http://127.0.0.1:8731/license/";
            using (new RefusingLicenseService(prefix))
            {
                Console.WriteLine("Licence service stand-in refusing every request at {0}; press Enter to stop.", prefix);
                if (Console.ReadLine() == null)
                {
                    // No console input (started in the background): run until killed.
                    System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite);
                }
            }
        }
    }
}
