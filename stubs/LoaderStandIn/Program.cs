// Stand-in for the loader program that sits at the other end of the program's named pipe (not to be
// had here). It connects as a client to the pipe that the program serves (stubs/NamedPipeWrapper4,
// one text line a message), prints each message it receives with the time (the heartbeat every
// 3 seconds, the exit, close-for-update and restart messages), and sends each line typed on its
// standard input to the program. When the pipe is not there yet, or the program goes away, it tries
// again every second.
//   mono LoaderStandIn.exe [pipe name]
// The pipe name must be the value of Support.AppStrings.NamedPipeName() in the program.
using System;
using System.IO;
using System.IO.Pipes;
using System.Text;
using System.Threading;

namespace LoaderStandIn
{
    internal static class Program
    {
        private const string DefaultPipeName = "DradeTorPipe";
        private static StreamWriter _writer;
        private static readonly object WriterLock = new object();

        private static int Main(string[] args)
        {
            string pipeName = args.Length > 0 ? args[0] : DefaultPipeName;
            new Thread(ForwardInput) { IsBackground = true, Name = "stdin" }.Start();
            Console.WriteLine("loader stand-in: pipe \"{0}\"", pipeName);
            bool waitingShown = false;
            while (true)
            {
                using (var pipe = new NamedPipeClientStream(".", pipeName, PipeDirection.InOut, PipeOptions.Asynchronous))
                {
                    try
                    {
                        pipe.Connect(1000);
                    }
                    catch (Exception ex) when (ex is TimeoutException || ex is IOException)
                    {
                        if (!waitingShown) Console.WriteLine("{0:HH:mm:ss} waiting for the program's pipe...", DateTime.Now);
                        waitingShown = true;
                        Thread.Sleep(1000);
                        continue;
                    }
                    waitingShown = false;
                    Console.WriteLine("{0:HH:mm:ss} connected", DateTime.Now);
                    Listen(pipe);
                    Console.WriteLine("{0:HH:mm:ss} disconnected", DateTime.Now);
                }
            }
        }

        /// <summary>Prints every line the program sends until the pipe closes.</summary>
        private static void Listen(NamedPipeClientStream pipe)
        {
            lock (WriterLock) _writer = new StreamWriter(pipe, new UTF8Encoding(false)) { AutoFlush = true };
            try
            {
                var reader = new StreamReader(pipe, new UTF8Encoding(false));
                string line;
                while ((line = reader.ReadLine()) != null)
                {
                    Console.WriteLine("{0:HH:mm:ss} received: {1}", DateTime.Now, line);
                }
            }
            catch (IOException)
            {
                // The program closed the pipe.
            }
            lock (WriterLock) _writer = null;
        }

        /// <summary>Sends each line typed on the standard input to the program, when connected.</summary>
        private static void ForwardInput()
        {
            string line;
            while ((line = Console.ReadLine()) != null)
            {
                lock (WriterLock)
                {
                    if (_writer == null)
                    {
                        Console.WriteLine("not connected: \"{0}\" not sent", line);
                        continue;
                    }
                    try
                    {
                        _writer.WriteLine(line);
                        Console.WriteLine("{0:HH:mm:ss} sent: {1}", DateTime.Now, line);
                    }
                    catch (IOException)
                    {
                        Console.WriteLine("pipe broken: \"{0}\" not sent", line);
                    }
                }
            }
        }
    }
}
