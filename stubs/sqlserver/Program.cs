// SQL Server stand-in (not SQL Server): a small TDS 7.4 server on 127.0.0.1:1433 for this project's
// System.Data.SqlClient code. It takes PRELOGIN, LOGIN7, SQL batches and RPC requests (sp_executesql and
// stored procedures), hands every statement to PostgreSQL through Npgsql and answers with what
// PostgreSQL returned: result sets, row counts, output parameters and errors.
// The login's database names the PostgreSQL database; STANDIN_PG gives the rest of the Npgsql
// connection string (default: the local socket as the current user).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using Npgsql;
using NpgsqlTypes;

namespace SqlServerStandIn
{
    static class Program
    {
        static void Main()
        {
            string pg = Environment.GetEnvironmentVariable("STANDIN_PG") ?? "Host=/var/run/postgresql";
            int port = int.Parse(Environment.GetEnvironmentVariable("STANDIN_PORT") ?? "1433");
            var listener = new TcpListener(IPAddress.Loopback, port);
            listener.Start();
            Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" + port);
            while (true)
            {
                TcpClient client = listener.AcceptTcpClient();
                new Thread(() => new Session(client, pg).Run()) { IsBackground = true }.Start();
            }
        }
    }

    sealed class Param
    {
        public string Name;
        public bool Output;
        public byte Type;
        public int Size;
        public object Value;
    }

    sealed class Session
    {
        const byte Reply = 0x04;
        static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 }; // SQL_Latin1_General_CP1_CI_AS
        static readonly DateTime SqlEpoch = new DateTime(1900, 1, 1);
        static readonly Regex DeleteWithoutFrom = new Regex(@"^\s*delete\s+(?!from\b)", RegexOptions.IgnoreCase);

        readonly TcpClient client;
        readonly NetworkStream net;
        readonly string pgBase;
        NpgsqlConnection db;
        int packetSize = 4096;
        byte packetId;

        public Session(TcpClient client, string pgBase)
        {
            this.client = client;
            this.pgBase = pgBase;
            net = client.GetStream();
        }

        public void Run()
        {
            try
            {
                while (true)
                {
                    byte type, status;
                    byte[] payload = ReadMessage(out type, out status);
                    if (payload == null) return;
                    Handle(type, status, payload);
                }
            }
            catch (IOException) { }
            catch (Exception e) { Console.Error.WriteLine(e); }
            finally
            {
                if (db != null) db.Dispose();
                client.Dispose();
            }
        }

        // One request: its packets up to the one marked end of message.
        byte[] ReadMessage(out byte type, out byte status)
        {
            var body = new MemoryStream();
            type = 0; status = 0;
            var header = new byte[8];
            do
            {
                if (!ReadFull(header)) return null;
                type = header[0];
                status |= header[1];
                var part = new byte[((header[2] << 8) | header[3]) - 8];
                if (!ReadFull(part)) return null;
                body.Write(part, 0, part.Length);
            } while ((header[1] & 0x01) == 0);
            return body.ToArray();
        }

        bool ReadFull(byte[] buffer)
        {
            int read = 0;
            while (read < buffer.Length)
            {
                int n = net.Read(buffer, read, buffer.Length - read);
                if (n == 0) return false;
                read += n;
            }
            return true;
        }

        void Send(byte[] data)
        {
            int chunk = packetSize - 8, at = 0;
            do
            {
                int n = Math.Min(chunk, data.Length - at);
                var packet = new byte[n + 8];
                packet[0] = Reply;
                packet[1] = (byte)(at + n == data.Length ? 0x01 : 0x00);
                packet[2] = (byte)((n + 8) >> 8);
                packet[3] = (byte)(n + 8);
                packet[6] = packetId++;
                Buffer.BlockCopy(data, at, packet, 8, n);
                net.Write(packet, 0, packet.Length);
                at += n;
            } while (at < data.Length);
        }

        void Handle(byte type, byte status, byte[] p)
        {
            var w = new BinaryWriter(new MemoryStream());
            // The reset-connection flag gets only its acknowledgement, and the session state is
            // kept. SQL Server resets the pooled session before running the request.
            if ((status & 0x08) != 0) { w.Write((byte)0xE3); w.Write((ushort)3); w.Write((byte)18); w.Write((byte)0); w.Write((byte)0); }
            try
            {
                switch (type)
                {
                    case 0x12: Send(PreloginReply()); return;
                    case 0x10: Login(w, p); break;
                    case 0x01:
                        int headers = BitConverter.ToInt32(p, 0);
                        Execute(w, Encoding.Unicode.GetString(p, headers, p.Length - headers), new List<Param>(), 0xFD, false);
                        Done(w, 0xFD, 0, 0, 0);
                        break;
                    case 0x03: Rpc(w, p); break;
                    case 0x06: Done(w, 0xFD, 0x0020, 0, 0); break;
                    // Transaction manager requests, which SqlConnection.BeginTransaction and its
                    // commit send, arrive here and come back as error 40000. SQL Server carries
                    // out such requests.
                    default: throw new NotSupportedException("request type 0x" + type.ToString("X2") + " is not served by the stand-in");
                }
            }
            catch (Exception e) when (!(e is IOException))
            {
                w = new BinaryWriter(new MemoryStream());
                Error(w, 40000, e.Message);
                Done(w, 0xFD, 0x0002, 0, 0);
            }
            Send(((MemoryStream)w.BaseStream).ToArray());
        }

        static byte[] PreloginReply()
        {
            // options VERSION, ENCRYPTION (not supported: no TLS follows), INSTOPT, MARS
            byte[][] options = { new byte[] { 11, 0, 0x0C, 0x38, 0, 0 }, new byte[] { 0x02 }, new byte[] { 0 }, new byte[] { 0 } };
            byte[] tokens = { 0x00, 0x01, 0x02, 0x04 };
            var s = new MemoryStream();
            int offset = tokens.Length * 5 + 1;
            for (int i = 0; i < tokens.Length; i++)
            {
                s.WriteByte(tokens[i]);
                s.WriteByte((byte)(offset >> 8)); s.WriteByte((byte)offset);
                s.WriteByte(0); s.WriteByte((byte)options[i].Length);
                offset += options[i].Length;
            }
            s.WriteByte(0xFF);
            foreach (byte[] o in options) s.Write(o, 0, o.Length);
            return s.ToArray();
        }

        void Login(BinaryWriter w, byte[] p)
        {
            packetSize = BitConverter.ToInt32(p, 8);
            if (packetSize < 512) packetSize = 4096;
            // Only the database name is read. The user name and password are never checked,
            // whereas SQL Server rejects a failed login with error 18456.
            int at = BitConverter.ToUInt16(p, 68), length = BitConverter.ToUInt16(p, 70);
            string database = Encoding.Unicode.GetString(p, at, length * 2);
            try
            {
                var cs = new NpgsqlConnectionStringBuilder(pgBase) { Database = database, Options = "-c DateStyle=ISO,MDY" };
                db = new NpgsqlConnection(cs.ConnectionString);
                db.Open();
            }
            catch (Exception e)
            {
                Error(w, 4060, "Cannot open database \"" + database + "\" requested by the login. " + e.Message);
                Done(w, 0xFD, 0x0002, 0, 0);
                return;
            }
            EnvChange(w, 1, database, "master");
            w.Write((byte)0xE3); w.Write((ushort)(3 + Collation.Length)); w.Write((byte)7);
            w.Write((byte)Collation.Length); w.Write(Collation); w.Write((byte)0);
            EnvChange(w, 4, packetSize.ToString(), "4096");
            const string server = "SQL Server stand-in";
            w.Write((byte)0xAD); w.Write((ushort)(10 + server.Length * 2));
            w.Write((byte)1); w.Write(new byte[] { 0x74, 0x00, 0x00, 0x04 });
            BVarChar(w, server); w.Write(new byte[] { 11, 0, 0x0C, 0x38 });
            Done(w, 0xFD, 0, 0, 0);
        }

        void Rpc(BinaryWriter w, byte[] p)
        {
            int pos = BitConverter.ToInt32(p, 0);
            int nameLength = BitConverter.ToUInt16(p, pos); pos += 2;
            string proc;
            // Of the procedure ids, only 10 (sp_executesql) is mapped. Any other id becomes a name
            // starting with # that is passed to PostgreSQL as a procedure name, while SQL Server
            // runs these procedures, such as sp_prepexec, itself.
            if (nameLength == 0xFFFF) { proc = BitConverter.ToUInt16(p, pos) == 10 ? "sp_executesql" : "#" + BitConverter.ToUInt16(p, pos); pos += 2; }
            else { proc = Encoding.Unicode.GetString(p, pos, nameLength * 2); pos += nameLength * 2; }
            pos += 2; // option flags
            var ps = new List<Param>();
            while (pos < p.Length && p[pos] != 0x80 && p[pos] != 0xFF) ps.Add(ReadParam(p, ref pos));
            if (proc == "sp_executesql")
            {
                Execute(w, (string)ps[0].Value, ps.GetRange(Math.Min(2, ps.Count), Math.Max(0, ps.Count - 2)), 0xFF, false);
                w.Write((byte)0x79); w.Write(0);
                Done(w, 0xFE, 0, 0, 0);
            }
            else
            {
                var call = new StringBuilder("CALL " + proc + "(");
                for (int i = 0; i < ps.Count; i++) call.Append(i == 0 ? "" : ", ").Append(ps[i].Name);
                Execute(w, call.Append(")").ToString(), ps, 0xFF, true);
                Done(w, 0xFE, 0, 0, 0);
            }
        }

        // Runs one statement (or batch) in PostgreSQL; its DONE tokens say more follows, the caller ends the
        // reply. A procedure call's returned row gives its output parameters.
        void Execute(BinaryWriter w, string sql, List<Param> ps, byte doneToken, bool procedure)
        {
            var outputs = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
            try
            {
                // Apart from adding FROM after DELETE, the text goes to PostgreSQL unchanged.
                // T-SQL that PostgreSQL does not accept, such as SELECT TOP, gives an error here
                // even though SQL Server would run it.
                using (var cmd = new NpgsqlCommand(DeleteWithoutFrom.Replace(sql, "delete from "), db))
                {
                    foreach (Param prm in ps) cmd.Parameters.Add(ToNpgsql(prm));
                    using (NpgsqlDataReader r = cmd.ExecuteReader())
                    {
                        bool sets = false;
                        do
                        {
                            if (r.FieldCount == 0) continue;
                            if (procedure)
                            {
                                // A procedure's result sets are not passed on. Only the first row
                                // of each set is read, for output values, whereas SQL Server
                                // streams a procedure's SELECT results to the client.
                                if (r.Read()) for (int i = 0; i < r.FieldCount; i++) outputs[r.GetName(i)] = r.GetValue(i);
                                continue;
                            }
                            sets = true;
                            long rows = WriteResultSet(w, r);
                            Done(w, doneToken, 0x0011, 0xC1, rows);
                        } while (r.NextResult());
                        int affected = r.RecordsAffected;
                        if (!sets && !procedure) Done(w, doneToken, (ushort)(affected >= 0 ? 0x0011 : 0x0001), 0xC3, Math.Max(affected, 0));
                    }
                }
            }
            catch (Exception e)
            {
                // Errors carry number 50000 for PostgreSQL errors and 40000 otherwise, at severity
                // 16. SQL Server uses its own numbers for the same fault, such as 2627 for a
                // duplicate key, so SqlException.Number differs.
                Error(w, e is PostgresException ? 50000 : 40000, e is PostgresException pe ? pe.MessageText : e.Message);
                Done(w, doneToken, 0x0003, 0, 0);
                return;
            }
            if (!procedure) return;
            // The return status is always 0, whereas SQL Server sends the value of the procedure's
            // RETURN.
            w.Write((byte)0x79); w.Write(0);
            for (int i = 0; i < ps.Count; i++)
            {
                if (!ps[i].Output) continue;
                object v;
                if (!outputs.TryGetValue(ps[i].Name.TrimStart('@'), out v)) v = DBNull.Value;
                w.Write((byte)0xAC); w.Write((ushort)i); BVarChar(w, ps[i].Name); w.Write((byte)1);
                w.Write(0); w.Write((ushort)1);
                WriteTypeInfo(w, v is DBNull ? ps[i].Type == 0x26 && ps[i].Size == 8 ? typeof(long) : typeof(int) : v.GetType());
                WriteValue(w, v);
            }
        }

        static long WriteResultSet(BinaryWriter w, NpgsqlDataReader r)
        {
            w.Write((byte)0x81); w.Write((ushort)r.FieldCount);
            var types = new Type[r.FieldCount];
            for (int i = 0; i < r.FieldCount; i++)
            {
                types[i] = r.GetFieldType(i);
                w.Write(0); w.Write((ushort)0x0001); // user type, flags: nullable
                WriteTypeInfo(w, types[i]);
                BVarChar(w, r.GetName(i));
            }
            long rows = 0;
            while (r.Read())
            {
                w.Write((byte)0xD1);
                for (int i = 0; i < r.FieldCount; i++) WriteValue(w, r.IsDBNull(i) ? DBNull.Value : r.GetValue(i), types[i]);
                rows++;
            }
            return rows;
        }

        // integer → INTN 4, bigint → INTN 8, bool → BITN, float → FLTN 8, timestamp → DATETIMEN, the rest → NVARCHAR
        static byte Kind(Type t)
        {
            // smallint reaches the client as a 4-byte int, whereas SQL Server sends it as a 2-byte
            // INTN.
            if (t == typeof(int) || t == typeof(short)) return 4;
            if (t == typeof(long)) return 8;
            if (t == typeof(bool)) return 1;
            if (t == typeof(double) || t == typeof(float)) return 0x6D;
            if (t == typeof(DateTime)) return 0x6F;
            // Decimal columns reach SqlDataReader as strings this way, whereas SQL Server sends
            // them with their decimal type.
            return 0xE7;
        }

        static void WriteTypeInfo(BinaryWriter w, Type t)
        {
            byte k = Kind(t);
            switch (k)
            {
                case 4: case 8: w.Write((byte)0x26); w.Write(k); break;
                case 1: w.Write((byte)0x68); w.Write((byte)1); break;
                case 0x6D: w.Write(k); w.Write((byte)8); break;
                case 0x6F: w.Write(k); w.Write((byte)8); break;
                default: w.Write((byte)0xE7); w.Write((ushort)8000); w.Write(Collation); break;
            }
        }

        static void WriteValue(BinaryWriter w, object v, Type t = null)
        {
            byte k = Kind(t ?? v.GetType());
            if (v is DBNull) { if (k == 0xE7) w.Write((ushort)0xFFFF); else w.Write((byte)0); return; }
            switch (k)
            {
                case 4: w.Write((byte)4); w.Write(Convert.ToInt32(v)); break;
                case 8: w.Write((byte)8); w.Write(Convert.ToInt64(v)); break;
                case 1: w.Write((byte)1); w.Write((byte)((bool)v ? 1 : 0)); break;
                case 0x6D: w.Write((byte)8); w.Write(Convert.ToDouble(v)); break;
                case 0x6F:
                    var d = (DateTime)v;
                    int days = (d.Date - SqlEpoch).Days;
                    long ticks = (long)Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3);
                    if (ticks >= 25920000) { days++; ticks = 0; }
                    w.Write((byte)8); w.Write(days); w.Write((uint)ticks);
                    break;
                default:
                    byte[] text = Encoding.Unicode.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture));
                    w.Write((ushort)text.Length); w.Write(text);
                    break;
            }
        }

        static Param ReadParam(byte[] p, ref int pos)
        {
            var prm = new Param();
            int nameLength = p[pos++];
            prm.Name = Encoding.Unicode.GetString(p, pos, nameLength * 2); pos += nameLength * 2;
            prm.Output = (p[pos++] & 0x01) != 0;
            prm.Type = p[pos++];
            switch (prm.Type)
            {
                case 0x26: case 0x68: case 0x6D: case 0x6F: // INTN, BITN, FLTN, DATETIMEN
                    {
                        prm.Size = p[pos++];
                        int n = p[pos++];
                        if (n > 0) prm.Value = Fixed(prm.Type, p, pos, n);
                        pos += n;
                        break;
                    }
                case 0xE7: case 0xEF: case 0xA7: case 0xAF: case 0xA5: case 0xAD: // n/var/char, var/binary
                    {
                        prm.Size = BitConverter.ToUInt16(p, pos); pos += 2;
                        if (prm.Type != 0xA5 && prm.Type != 0xAD) pos += 5;
                        byte[] data;
                        if (prm.Size == 0xFFFF)
                        {
                            ulong total = BitConverter.ToUInt64(p, pos); pos += 8;
                            var s = new MemoryStream();
                            if (total != ulong.MaxValue)
                                for (int n; (n = BitConverter.ToInt32(p, pos)) != 0; pos += n) { pos += 4; s.Write(p, pos, n); }
                            pos += total != ulong.MaxValue ? 4 : 0;
                            data = total == ulong.MaxValue ? null : s.ToArray();
                        }
                        else
                        {
                            int n = BitConverter.ToUInt16(p, pos); pos += 2;
                            data = n == 0xFFFF ? null : new byte[n];
                            if (data != null) { Buffer.BlockCopy(p, pos, data, 0, n); pos += n; }
                        }
                        prm.Value = Text(prm.Type, data);
                        break;
                    }
                case 0x63: case 0x23: case 0x22: // NTEXT, TEXT, IMAGE
                    {
                        prm.Size = BitConverter.ToInt32(p, pos); pos += 4;
                        if (prm.Type != 0x22) pos += 5;
                        int n = BitConverter.ToInt32(p, pos); pos += 4;
                        byte[] data = n < 0 ? null : new byte[n];
                        if (data != null) { Buffer.BlockCopy(p, pos, data, 0, n); pos += n; }
                        prm.Value = Text(prm.Type == 0x63 ? (byte)0xE7 : prm.Type == 0x23 ? (byte)0xA7 : (byte)0xA5, data);
                        break;
                    }
                default:
                    throw new NotSupportedException("parameter type 0x" + prm.Type.ToString("X2"));
            }
            return prm;
        }

        static object Fixed(byte type, byte[] p, int at, int n)
        {
            switch (type)
            {
                case 0x26: return n == 1 ? p[at] : n == 2 ? BitConverter.ToInt16(p, at) : n == 4 ? BitConverter.ToInt32(p, at) : (object)BitConverter.ToInt64(p, at);
                case 0x68: return p[at] != 0;
                case 0x6D: return n == 4 ? BitConverter.ToSingle(p, at) : (object)BitConverter.ToDouble(p, at);
                default:
                    if (n == 4) return SqlEpoch.AddDays(BitConverter.ToUInt16(p, at)).AddMinutes(BitConverter.ToUInt16(p, at + 2));
                    return SqlEpoch.AddDays(BitConverter.ToInt32(p, at)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(p, at + 4) / 0.3));
            }
        }

        static object Text(byte type, byte[] data)
        {
            if (data == null) return null;
            if (type == 0xE7 || type == 0xEF) return Encoding.Unicode.GetString(data);
            if (type == 0xA7 || type == 0xAF) return Encoding.Latin1.GetString(data);
            return data;
        }

        // Strings go untyped, so that PostgreSQL converts them to the column's type as SQL Server does.
        static NpgsqlParameter ToNpgsql(Param prm)
        {
            var np = new NpgsqlParameter { ParameterName = prm.Name, Value = prm.Value ?? DBNull.Value };
            if (prm.Value is string || prm.Value == null && prm.Type != 0x26 && prm.Type != 0x6F) np.NpgsqlDbType = NpgsqlDbType.Unknown;
            else if (prm.Value == null) np.NpgsqlDbType = prm.Type == 0x6F ? NpgsqlDbType.Timestamp : prm.Size == 8 ? NpgsqlDbType.Bigint : NpgsqlDbType.Integer;
            else if (prm.Value is DateTime) np.NpgsqlDbType = NpgsqlDbType.Timestamp;
            return np;
        }

        static void EnvChange(BinaryWriter w, byte type, string now, string before)
        {
            w.Write((byte)0xE3); w.Write((ushort)(3 + 2 * (now.Length + before.Length)));
            w.Write(type); BVarChar(w, now); BVarChar(w, before);
        }

        static void Error(BinaryWriter w, int number, string message)
        {
            const string server = "standin";
            w.Write((byte)0xAA); w.Write((ushort)(4 + 1 + 1 + 2 + message.Length * 2 + 1 + server.Length * 2 + 1 + 4));
            w.Write(number); w.Write((byte)1); w.Write((byte)16);
            w.Write((ushort)message.Length); w.Write(Encoding.Unicode.GetBytes(message));
            BVarChar(w, server); BVarChar(w, ""); w.Write(1);
        }

        static void Done(BinaryWriter w, byte token, ushort status, ushort command, long count)
        {
            w.Write(token); w.Write(status); w.Write(command); w.Write(count);
        }

        static void BVarChar(BinaryWriter w, string s)
        {
            w.Write((byte)s.Length); w.Write(Encoding.Unicode.GetBytes(s));
        }
    }
}
