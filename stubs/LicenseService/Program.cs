// Stand-in for the licence/activation web service that NORROVIO's activation client asks
// (005 Lizenzierung.vb, 002 UI/Lizenzierung): a local HTTP server on 127.0.0.1 that answers every
// request with a refusal in the JSON form the client reads. It never grants a licence and never
// hands out an activation key.
//
// Start: mono LicenseService.exe <port>; then point the program at it with the appSettings key
// ServiceUrl = http://127.0.0.1:<port> in NORROVIO.exe.config.
//
// Requests (the client puts its language code before /activation/):
//   GET  /<lang>/activation/state?productCode=..           -> {"LicenseState":1}  (Unregistered)
//   GET  /<lang>/activation/activationKey?productCode=..   -> {"Success":false,"ActivationKey":null}
//   GET  /<lang>/activation/resend?productCode=..          -> {"Success":false}
//   POST /<lang>/activation/signupClient?oldProductId=..   -> {"Success":false,"FileState":7}  (GenerierungNichtErfolgreich)
//   anything else                                          -> 403 Forbidden
using System;
using System.IO;
using System.Net;
using System.Text;

namespace LicenseService
{
    internal static class Program
    {
        // LicenseState.NotRegistered and ActivationResult.GenerierungNichtErfolgreich (005 KeyGeneration).
        private const int Unregistered = 1;
        private const int GenerierungNichtErfolgreich = 7;

        private static int Main(string[] args)
        {
            int port;
            if (args.Length != 1 || !int.TryParse(args[0], out port))
            {
                Console.Error.WriteLine("usage: mono LicenseService.exe <port>");
                return 2;
            }

            var listener = new HttpListener();
            listener.Prefixes.Add($"http://127.0.0.1:{port}/");
            listener.Start();
            Console.WriteLine($"Licence service stand-in on http://127.0.0.1:{port}/ (refuses every request)");

            while (true)
            {
                var context = listener.GetContext();
                try
                {
                    Answer(context);
                }
                catch (Exception ex)
                {
                    Console.Error.WriteLine(ex.Message);
                }
            }
        }

        private static void Answer(HttpListenerContext context)
        {
            var request = context.Request;
            // The request body (the licence file on signupClient) is read and dropped.
            using (var body = new StreamReader(request.InputStream)) body.ReadToEnd();

            string action = ActionOf(request.Url.AbsolutePath);
            string json = null;
            if (request.HttpMethod == "GET" && action == "state")
                json = $"{{\"LicenseState\":{Unregistered}}}";
            else if (request.HttpMethod == "GET" && action == "activationKey")
                json = "{\"Success\":false,\"ActivationKey\":null}";
            else if (request.HttpMethod == "GET" && action == "resend")
                json = "{\"Success\":false}";
            else if (request.HttpMethod == "POST" && action == "signupClient")
                json = $"{{\"Success\":false,\"FileState\":{GenerierungNichtErfolgreich}}}";

            var response = context.Response;
            byte[] bytes;
            if (json != null)
            {
                response.StatusCode = 200;
                response.ContentType = "application/json; charset=utf-8";
                bytes = Encoding.UTF8.GetBytes(json);
            }
            else
            {
                response.StatusCode = 403;
                response.ContentType = "text/plain; charset=utf-8";
                bytes = Encoding.UTF8.GetBytes("Activation refused.");
            }
            Console.WriteLine($"{request.HttpMethod} {request.Url.PathAndQuery} -> {response.StatusCode} {json}");
            response.ContentLength64 = bytes.Length;
            response.OutputStream.Write(bytes, 0, bytes.Length);
            response.Close();
        }

        /// <summary>The name after "/activation/" in the path, or null.</summary>
        private static string ActionOf(string path)
        {
            const string marker = "/activation/";
            int i = path.IndexOf(marker, StringComparison.Ordinal);
            return i < 0 ? null : path.Substring(i + marker.Length).TrimEnd('/');
        }
    }
}
