// Stand-in for SQL Server written for this project: the TDS wire format
// (packets, the tokens the server sends, and the values it reads from clients).
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;

namespace SqlServerStandIn
{
    static class PacketType
    {
        public const byte SqlBatch = 0x01;
        public const byte Rpc = 0x03;
        public const byte TabularResult = 0x04;
        public const byte Attention = 0x06;
        public const byte BulkLoad = 0x07;
        public const byte TransactionManager = 0x0E;
        public const byte Login7 = 0x10;
        public const byte Sspi = 0x11;
        public const byte PreLogin = 0x12;
    }

    /// <summary>Reads whole TDS messages (one or more packets up to EOM) from the stream.</summary>
    sealed class PacketReader
    {
        readonly Stream _s;
        public PacketReader(Stream s) { _s = s; }

        public byte LastStatus;
        public byte FirstStatus;

        /// <summary>Returns the message type and payload, or null when the peer closed.</summary>
        public (byte type, byte[] data)? ReadMessage()
        {
            var ms = new MemoryStream();
            byte type = 0;
            var header = new byte[8];
            bool first = true;
            while (true)
            {
                if (!ReadExactly(header, 8)) return null;
                type = header[0];
                byte status = header[1];
                LastStatus = status;
                if (first) { FirstStatus = status; first = false; }
                int len = (header[2] << 8) | header[3];
                if (len < 8) return null;
                var body = new byte[len - 8];
                if (!ReadExactly(body, body.Length)) return null;
                ms.Write(body, 0, body.Length);
                if ((status & 0x01) != 0) break;
            }
            return (type, ms.ToArray());
        }

        bool ReadExactly(byte[] buf, int n)
        {
            int off = 0;
            while (off < n)
            {
                int r = _s.Read(buf, off, n - off);
                if (r <= 0) return false;
                off += r;
            }
            return true;
        }
    }

    /// <summary>Builds a server message (tokens) and sends it split into packets.</summary>
    sealed class TokenWriter
    {
        readonly MemoryStream _ms = new MemoryStream();
        public int Length => (int)_ms.Length;

        public void Byte(byte b) => _ms.WriteByte(b);
        public void Bytes(byte[] b) => _ms.Write(b, 0, b.Length);
        public void UShort(int v) { _ms.WriteByte((byte)v); _ms.WriteByte((byte)(v >> 8)); }
        public void Int(int v) { Bytes(BitConverter.GetBytes(v)); }
        public void UInt(uint v) { Bytes(BitConverter.GetBytes(v)); }
        public void Long(long v) { Bytes(BitConverter.GetBytes(v)); }
        public void ULong(ulong v) { Bytes(BitConverter.GetBytes(v)); }
        public void BVarChar(string s) { s ??= ""; if (s.Length > 255) s = s.Substring(0, 255); Byte((byte)s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
        public void USVarChar(string s) { s ??= ""; if (s.Length > 32000) s = s.Substring(0, 32000); UShort(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }

        public byte[] ToArray() => _ms.ToArray();
        public void Clear() => _ms.SetLength(0);

        public static void Send(Stream s, byte type, byte[] data, int packetSize)
        {
            if (packetSize < 512) packetSize = 4096;
            int max = packetSize - 8;
            int off = 0;
            byte id = 1;
            do
            {
                int n = Math.Min(max, data.Length - off);
                bool last = off + n >= data.Length;
                var pkt = new byte[n + 8];
                pkt[0] = type;
                pkt[1] = (byte)(last ? 0x01 : 0x00);
                pkt[2] = (byte)((n + 8) >> 8);
                pkt[3] = (byte)(n + 8);
                // Every packet carries the same fixed session id whatever the connection, whereas
                // SQL Server sends the id of the session the connection belongs to.
                pkt[4] = 0; pkt[5] = 0x33; // spid
                pkt[6] = id++;
                pkt[7] = 0;
                Buffer.BlockCopy(data, off, pkt, 8, n);
                s.Write(pkt, 0, pkt.Length);
                off += n;
            } while (off < data.Length);
            s.Flush();
        }
    }

    static class Tok
    {
        public const byte ColMetadata = 0x81;
        public const byte Error = 0xAA;
        public const byte Info = 0xAB;
        public const byte ReturnValue = 0xAC;
        public const byte LoginAck = 0xAD;
        public const byte Row = 0xD1;
        public const byte EnvChange = 0xE3;
        public const byte DoneTok = 0xFD;
        public const byte DoneProc = 0xFE;
        public const byte DoneInProc = 0xFF;
        public const byte ReturnStatus = 0x79;

        public const int DoneFinal = 0x00, DoneMore = 0x01, DoneError = 0x02, DoneInXact = 0x04, DoneCount = 0x10, DoneAttn = 0x20;

        // SQL_Latin1_General_CP1_CI_AS
        public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };

        public static void Done(TokenWriter w, byte token, int status, int curCmd, long rows)
        {
            w.Byte(token); w.UShort(status); w.UShort(curCmd); w.Long(rows);
        }

        public static void EnvChangeString(TokenWriter w, byte type, string newV, string oldV)
        {
            var t = new TokenWriter();
            t.Byte(type); t.BVarChar(newV); t.BVarChar(oldV);
            var b = t.ToArray();
            w.Byte(EnvChange); w.UShort(b.Length); w.Bytes(b);
        }

        public static void EnvChangeBytes(TokenWriter w, byte type, byte[] newV, byte[] oldV)
        {
            var t = new TokenWriter();
            t.Byte(type);
            t.Byte((byte)newV.Length); t.Bytes(newV);
            t.Byte((byte)oldV.Length); t.Bytes(oldV);
            var b = t.ToArray();
            w.Byte(EnvChange); w.UShort(b.Length); w.Bytes(b);
        }

        public static void Message(TokenWriter w, bool error, int number, byte state, byte cls, string msg, string server, string proc, int line)
        {
            var t = new TokenWriter();
            t.Int(number); t.Byte(state); t.Byte(cls);
            t.USVarChar(msg); t.BVarChar(server); t.BVarChar(proc ?? ""); t.Int(line);
            var b = t.ToArray();
            w.Byte(error ? Error : Info); w.UShort(b.Length); w.Bytes(b);
        }
    }

    /// <summary>Reads the little-endian structures clients send (LOGIN7, RPC, TM requests).</summary>
    sealed class ByteReader
    {
        public readonly byte[] Buf;
        public int Pos;
        public ByteReader(byte[] b, int pos = 0) { Buf = b; Pos = pos; }
        public bool Eof => Pos >= Buf.Length;
        public int Remaining => Buf.Length - Pos;
        public byte Byte() => Buf[Pos++];
        public ushort UShort() { var v = BitConverter.ToUInt16(Buf, Pos); Pos += 2; return v; }
        public short Short() { var v = BitConverter.ToInt16(Buf, Pos); Pos += 2; return v; }
        public int Int() { var v = BitConverter.ToInt32(Buf, Pos); Pos += 4; return v; }
        public uint UInt() { var v = BitConverter.ToUInt32(Buf, Pos); Pos += 4; return v; }
        public long Long() { var v = BitConverter.ToInt64(Buf, Pos); Pos += 8; return v; }
        public ulong ULong() { var v = BitConverter.ToUInt64(Buf, Pos); Pos += 8; return v; }
        public byte[] Bytes(int n) { var b = new byte[n]; Buffer.BlockCopy(Buf, Pos, b, 0, n); Pos += n; return b; }
        public string UString(int chars) { var s = Encoding.Unicode.GetString(Buf, Pos, chars * 2); Pos += chars * 2; return s; }
        public string BVarChar() { int n = Byte(); return UString(n); }
        public string USVarChar() { int n = UShort(); return UString(n); }

        /// <summary>Reads a partially length-prefixed value; null when it is NULL.</summary>
        public byte[] Plp()
        {
            ulong total = ULong();
            if (total == 0xFFFFFFFFFFFFFFFFUL) return null;
            var ms = new MemoryStream();
            while (true)
            {
                int chunk = Int();
                if (chunk == 0) break;
                ms.Write(Buf, Pos, chunk);
                Pos += chunk;
            }
            return ms.ToArray();
        }
    }
}
