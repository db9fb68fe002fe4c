// Stand-in for the outside named-pipe server library NamedPipeWrapper4 (not served here):
// one connected client of a Server. A reader thread turns each text line into a message;
// a writer thread sends the queued messages, so a slow client never blocks PushMessage.
using System;
using System.Collections.Concurrent;
using System.IO;
using System.IO.Pipes;
using System.Text;
using System.Threading;

namespace NamedPipeWrapper4
{
    public class NamedPipeConnection<TRead, TWrite>
    {
        private readonly int _id;
        private readonly NamedPipeServerStream _stream;
        private readonly ConnectionMessageEventHandler<TRead, TWrite> _onMessage;
        private readonly Action<NamedPipeConnection<TRead, TWrite>> _onClosed;
        private readonly BlockingCollection<string> _outgoing = new BlockingCollection<string>();
        private int _closed;

        internal NamedPipeConnection(int id, NamedPipeServerStream stream,
            ConnectionMessageEventHandler<TRead, TWrite> onMessage, Action<NamedPipeConnection<TRead, TWrite>> onClosed)
        {
            _id = id;
            _stream = stream;
            _onMessage = onMessage;
            _onClosed = onClosed;
        }

        internal void Open()
        {
            new Thread(ReadLoop) { IsBackground = true, Name = "pipe client " + _id + " in" }.Start();
            new Thread(WriteLoop) { IsBackground = true, Name = "pipe client " + _id + " out" }.Start();
        }

        internal void PushMessage(TWrite message)
        {
            if (_closed != 0) return;
            // A message is one line: line breaks inside it would split it in two.
            string text = message == null ? string.Empty : message.ToString().Replace("\r", " ").Replace("\n", " ");
            try
            {
                _outgoing.Add(text);
            }
            catch (InvalidOperationException)
            {
                // Closed meanwhile.
            }
        }

        private void ReadLoop()
        {
            try
            {
                var reader = new StreamReader(_stream, new UTF8Encoding(false));
                string line;
                while ((line = reader.ReadLine()) != null)
                {
                    _onMessage(this, (TRead)Convert.ChangeType(line, typeof(TRead)));
                }
            }
            catch (Exception)
            {
                // A broken pipe ends the connection.
            }
            Close();
        }

        private void WriteLoop()
        {
            try
            {
                var writer = new StreamWriter(_stream, new UTF8Encoding(false)) { AutoFlush = true };
                foreach (string text in _outgoing.GetConsumingEnumerable())
                {
                    writer.WriteLine(text);
                }
            }
            catch (Exception)
            {
                // A broken pipe ends the connection.
            }
            Close();
        }

        private void Close()
        {
            if (Interlocked.Exchange(ref _closed, 1) != 0) return;
            _outgoing.CompleteAdding();
            try
            {
                _stream.Dispose();
            }
            catch (Exception)
            {
            }
            _onClosed(this);
        }
    }
}
