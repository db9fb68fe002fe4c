// Stand-in for the outside named-pipe server library NamedPipeWrapper4 (not served here):
// a small working replacement over System.IO.Pipes that also runs under Mono on Linux.
// Messages travel as text lines; a background thread accepts clients, one server stream each.
using System;
using System.Collections.Generic;
using System.IO.Pipes;
using System.Threading;

namespace NamedPipeWrapper4
{
    /// <summary>Handles a message that a connected client sent.</summary>
    public delegate void ConnectionMessageEventHandler<TRead, TWrite>(NamedPipeConnection<TRead, TWrite> connection, TRead message);

    /// <summary>
    /// A named-pipe server: Start opens the pipe and accepts any number of clients;
    /// PushMessage sends a message to every connected client; ClientMessage reports each
    /// message a client sends.
    /// </summary>
    public class Server<TRead, TWrite>
    {
        private readonly string _pipeName;
        private readonly List<NamedPipeConnection<TRead, TWrite>> _connections = new List<NamedPipeConnection<TRead, TWrite>>();
        private Thread _listener;
        private int _nextId;

        public event ConnectionMessageEventHandler<TRead, TWrite> ClientMessage;

        public Server(string pipeName)
        {
            _pipeName = pipeName;
        }

        /// <summary>Starts accepting clients on a background thread; a second call does nothing.</summary>
        public void Start()
        {
            lock (_connections)
            {
                if (_listener != null) return;
                _listener = new Thread(ListenLoop) { IsBackground = true, Name = "pipe " + _pipeName };
                _listener.Start();
            }
        }

        /// <summary>Queues the message for every client connected now; returns at once.</summary>
        public void PushMessage(TWrite message)
        {
            NamedPipeConnection<TRead, TWrite>[] clients;
            lock (_connections) clients = _connections.ToArray();
            foreach (var client in clients) client.PushMessage(message);
        }

        private void ListenLoop()
        {
            while (true)
            {
                NamedPipeServerStream stream = null;
                try
                {
                    // Asynchronous lets the reader and writer threads use the stream at once.
                    stream = new NamedPipeServerStream(_pipeName, PipeDirection.InOut,
                        NamedPipeServerStream.MaxAllowedServerInstances, PipeTransmissionMode.Byte, PipeOptions.Asynchronous);
                    stream.WaitForConnection();
                }
                catch (Exception)
                {
                    // The pipe could not be opened (name in use, no support): try again later.
                    if (stream != null) stream.Dispose();
                    Thread.Sleep(1000);
                    continue;
                }
                var connection = new NamedPipeConnection<TRead, TWrite>(Interlocked.Increment(ref _nextId), stream, OnMessage, OnClosed);
                lock (_connections) _connections.Add(connection);
                connection.Open();
            }
        }

        private void OnMessage(NamedPipeConnection<TRead, TWrite> connection, TRead message)
        {
            var handler = ClientMessage;
            if (handler != null) handler(connection, message);
        }

        private void OnClosed(NamedPipeConnection<TRead, TWrite> connection)
        {
            lock (_connections) _connections.Remove(connection);
        }
    }

    /// <summary>A server for one message type both ways.</summary>
    public class NamedPipeServer<T> : Server<T, T>
    {
        public NamedPipeServer(string pipeName) : base(pipeName)
        {
        }
    }
}
