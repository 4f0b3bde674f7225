// Stand-in for the online-update web service of the updater (006): the command-line host of UpdateServer.
// Usage: UpdateService.exe <port> <folder> [<zip password>]
//   serves http://127.0.0.1:<port>/<any path>?app=<id> from <folder>/<id>/ until it is stopped (Ctrl+C or kill).
using System;
using System.Threading;

namespace UpdateService
{
    public static class Program
    {
        public static int Main(string[] args)
        {
            if (args.Length < 2)
            {
                Console.Error.WriteLine("Usage: UpdateService.exe <port> <folder> [<zip password>]");
                return 2;
            }
            using (var server = new UpdateServer(args[1], args.Length > 2 ? args[2] : null))
            {
                server.Start(int.Parse(args[0]));
                Console.WriteLine("Listening on http://127.0.0.1:" + server.Port + "/");
                var stop = new ManualResetEvent(false);
                Console.CancelKeyPress += (s, e) => { e.Cancel = true; stop.Set(); };
                stop.WaitOne();
            }
            return 0;
        }
    }
}
