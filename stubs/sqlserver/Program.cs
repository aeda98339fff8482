// STAND-IN for SQL Server, not SQL Server: a small replacement that lets the parts' SqlClient code
// run here. It answers the SQL Browser request on UDP 127.0.0.1:1434 for the instance NETSDK and
// speaks TDS on 127.0.0.1:1433 (PRELOGIN without encryption, LOGIN7, SQL batches, RPC calls), and
// hands the SQL on to a private MariaDB (start.sh starts it). Every sign-in is accepted: it stands
// in for Windows sign-in too. The T-SQL of this project that MariaDB reads otherwise is rewritten:
// '+' joining a string literal, and FOR XML AUTO.
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Security;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using MySqlConnector;

namespace SqlServerStandIn
{
	/// <summary>
	/// Main starts the Browser thread, then accepts TDS connections and gives each its own thread
	/// and Session, which reads whole messages, dispatches on their type and sends back each reply
	/// a Writer built. Unlike SQL Server, it listens on loopback only, reports one fixed server
	/// version, and its Browser answers only for the instance NETSDK.
	/// </summary>
	static class Program
	{
		// Where MariaDB listens (as start.sh starts it); a first argument replaces it.
		internal static string MariaDb = "Server=127.0.0.1;Port=3307;User ID=root;Password=;AllowUserVariables=true";

		static void Main(string[] args)
		{
			if (args.Length > 0) MariaDb = args[0];
			new Thread(Browser) { IsBackground = true }.Start();
			var listener = new TcpListener(IPAddress.Loopback, 1433);
			listener.Start();
			Console.WriteLine("SQL Server stand-in: TDS on 127.0.0.1:1433, SQL Browser on UDP 127.0.0.1:1434");
			while (true)
			{
				TcpClient client = listener.AcceptTcpClient();
				new Thread(() => new Session(client).Run()) { IsBackground = true }.Start();
			}
		}

		// SQL Browser: a unicast request for an instance (0x04 name 0x00), or for all (0x02, 0x03),
		// is answered with 0x05, the length and the instance's record naming its TCP port.
		static void Browser()
		{
			var udp = new UdpClient(new IPEndPoint(IPAddress.Loopback, 1434));
			byte[] record = Encoding.ASCII.GetBytes("ServerName;" + Dns.GetHostName() + ";InstanceName;NETSDK;IsClustered;No;Version;8.00.194;tcp;1433;;");
			var reply = new byte[3 + record.Length];
			reply[0] = 5;
			reply[1] = (byte)record.Length;
			reply[2] = (byte)(record.Length >> 8);
			record.CopyTo(reply, 3);
			while (true)
			{
				var from = new IPEndPoint(IPAddress.Any, 0);
				byte[] req = udp.Receive(ref from);
				if (req.Length == 0) continue;
				string instance = Encoding.ASCII.GetString(req, 1, req.Length - 1).TrimEnd('\0');
				if (req[0] == 2 || req[0] == 3 || (req[0] == 4 && instance.Equals("NETSDK", StringComparison.OrdinalIgnoreCase)))
					udp.Send(reply, reply.Length, from);
			}
		}
	}

	// One client connection: reads TDS messages, answers each.
	class Session
	{
		// SQL_Latin1_General_CP1_CI_AS
		static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };
		static readonly Encoding Latin1 = Encoding.GetEncoding(1252);

		readonly TcpClient client;
		readonly NetworkStream stream;
		MySqlConnection db;
		int packetSize = 4096;

		public Session(TcpClient client)
		{
			this.client = client;
			stream = client.GetStream();
		}

		public void Run()
		{
			try
			{
				byte type;
				byte[] message;
				while ((message = ReadMessage(out type)) != null)
				{
					var reply = new Writer();
					switch (type)
					{
						case 0x12: PreLogin(reply); break;
						case 0x10: Login(message, reply); break;
						case 0x01: Batch(message, reply); break;
						case 0x03: Rpc(message, reply); break;
						case 0x06: reply.Done(0xFD, 0x20, 0, 0); break;
						// Message types other than these five, such as the bulk load and
						// transaction manager requests that SQL Server accepts, get only error
						// 50000 here and are otherwise ignored.
						default: reply.Error(50000, "Request type " + type + " is not supported by the stand-in"); reply.Done(0xFD, 0x02, 0, 0); break;
					}
					Send(reply.ToArray());
				}
			}
			catch (IOException) { }
			catch (SocketException) { }
			catch (Exception e) { Console.Error.WriteLine(e); }
			finally
			{
				db?.Dispose();
				client.Close();
			}
		}

		byte[] ReadMessage(out byte type)
		{
			var message = new MemoryStream();
			type = 0;
			var header = new byte[8];
			while (true)
			{
				if (!ReadFully(header)) return null;
				type = header[0];
				var body = new byte[((header[2] << 8) | header[3]) - 8];
				if (!ReadFully(body)) return null;
				message.Write(body, 0, body.Length);
				if ((header[1] & 0x01) != 0) return message.ToArray();
			}
		}

		bool ReadFully(byte[] buffer)
		{
			for (int read = 0, n; read < buffer.Length; read += n)
				if ((n = stream.Read(buffer, read, buffer.Length - read)) == 0) return false;
			return true;
		}

		// Splits a reply into packets of type 0x04 (tabular result) of at most the packet size.
		void Send(byte[] data)
		{
			int max = packetSize - 8, id = 1, offset = 0;
			do
			{
				int n = Math.Min(max, data.Length - offset);
				var packet = new byte[n + 8];
				packet[0] = 0x04;
				packet[1] = (byte)(offset + n == data.Length ? 1 : 0);
				packet[2] = (byte)((n + 8) >> 8);
				packet[3] = (byte)(n + 8);
				packet[6] = (byte)id++;
				Array.Copy(data, offset, packet, 8, n);
				stream.Write(packet, 0, packet.Length);
				offset += n;
			} while (offset < data.Length);
		}

		// PRELOGIN answer: VERSION, then ENCRYPTION = 2 (not supported), then the terminator.
		void PreLogin(Writer w)
		{
			// The client's PRELOGIN options are never read, so every client gets this same reply;
			// SQL Server reads them, for example to agree on encryption.
			byte[] options = { 0, 0, 11, 0, 6, 1, 0, 17, 0, 1, 0xFF };
			w.Bytes(options);
			w.Bytes(new byte[] { 8, 0, 0xC2, 0, 0, 0 });
			w.Byte(2);
		}

		void Login(byte[] m, Writer w)
		{
			int size = BitConverter.ToInt32(m, 8);
			if (size >= 512 && size <= 32767) packetSize = size;
			// Only the packet size and the database are taken from LOGIN7; the user name and
			// password are never read, so nothing a client signs in with is checked as SQL Server
			// would.
			string database = Encoding.Unicode.GetString(m, BitConverter.ToUInt16(m, 68), BitConverter.ToUInt16(m, 70) * 2);
			if (database.Length == 0) database = "master";
			try
			{
				var cs = new MySqlConnectionStringBuilder(Program.MariaDb);
				if (!database.Equals("master", StringComparison.OrdinalIgnoreCase)) cs.Database = database;
				db = new MySqlConnection(cs.ConnectionString);
				db.Open();
			}
			catch (MySqlException e)
			{
				w.Error(4060, "Cannot open database \"" + database + "\" requested by the login. " + e.Message, 11);
				w.Done(0xFD, 0x02, 0, 0);
				return;
			}
			w.EnvChange(1, database, "master");
			w.Byte(0xE3);
			w.UShort(8);
			w.Byte(7);
			w.Byte(5);
			w.Bytes(Collation);
			w.Byte(0);
			w.EnvChange(4, packetSize.ToString(), "4096");
			var ack = new Writer();
			ack.Byte(1);
			ack.Bytes(m.Skip(4).Take(4).Reverse().ToArray());
			ack.BVarChar("Microsoft SQL Server");
			ack.Bytes(new byte[] { 8, 0, 0, 194 });
			w.Byte(0xAD);
			w.UShort(ack.Length);
			w.Bytes(ack.ToArray());
			w.Done(0xFD, 0, 0, 0);
		}

		// SQL batch: ALL_HEADERS, then the SQL text.
		void Batch(byte[] m, Writer w)
		{
			int headers = BitConverter.ToInt32(m, 0);
			Execute(Encoding.Unicode.GetString(m, headers, m.Length - headers), new List<MySqlParameter>(), CommandType.Text, w, 0xFD);
		}

		// RPC: sp_executesql (by name or as procedure id 10) runs its statement with its
		// parameters; any other name runs that stored procedure with the named parameters.
		void Rpc(byte[] m, Writer w)
		{
			var r = new Reader(m);
			r.Take(BitConverter.ToInt32(m, 0));
			int nameLength = r.UShort();
			// A procedure id other than 10 leaves the name empty, whereas SQL Server runs its
			// other built-in procedures by id, such as sp_prepare or sp_execute.
			string proc = nameLength == 0xFFFF ? (r.UShort() == 10 ? "sp_executesql" : "") : r.Chars(nameLength);
			r.UShort();
			var parameters = new List<MySqlParameter>();
			while (!r.End)
			{
				string name = r.Chars(r.Byte());
				// The parameter's status flags are skipped, so a parameter marked for output is
				// treated as a plain input.
				r.Byte();
				parameters.Add(new MySqlParameter(name.Length == 0 ? "@p" + parameters.Count : name, r.TypedValue() ?? DBNull.Value));
			}
			if (proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
				Execute(Convert.ToString(parameters[0].Value), parameters.Skip(2).ToList(), CommandType.Text, w, 0xFF);
			else
				Execute(proc, parameters, CommandType.StoredProcedure, w, 0xFF);
			// The return status is always 0 and no output parameter values are sent back, while
			// SQL Server returns the procedure's own status and output values.
			w.Byte(0x79);
			w.Int(0);
			w.Done(0xFE, 0, 0, 0);
		}

		// Runs SQL on MariaDB and writes its result sets and row counts as TDS tokens, or its
		// error as an ERROR token. A batch ends with DONE; in an RPC the results end with
		// DONEINPROC, and the caller adds the return status and DONEPROC.
		void Execute(string sql, List<MySqlParameter> parameters, CommandType type, Writer w, byte done)
		{
			const ushort More = 0x01, Error = 0x02, Count = 0x10;
			string xmlElement = null;
			if (type == CommandType.Text)
			{
				var forXml = Regex.Match(sql, @"\s+for\s+xml\s+auto\s*;?\s*$", RegexOptions.IgnoreCase);
				if (forXml.Success)
				{
					sql = sql.Substring(0, forXml.Index);
					xmlElement = Regex.Match(sql, @"\bfrom\s+([\w.\[\]`]+)", RegexOptions.IgnoreCase).Groups[1].Value.Trim('[', ']', '`');
				}
				sql = JoinStrings(sql);
			}
			try
			{
				using (var cmd = new MySqlCommand(sql, db))
				{
					cmd.CommandType = type;
					foreach (var p in parameters) cmd.Parameters.Add(p);
					using (var reader = cmd.ExecuteReader())
					{
						do
						{
							if (reader.FieldCount == 0) continue;
							int rows = xmlElement == null ? WriteRows(reader, w) : WriteXml(reader, xmlElement, w);
							w.Done(done, (ushort)(More | Count), 0xC1, rows);
						} while (reader.NextResult());
						if (reader.RecordsAffected >= 0 || w.Length == 0)
							w.Done(done, (ushort)(done == 0xFD ? Count : More | Count), 0, Math.Max(reader.RecordsAffected, 0));
						else if (done == 0xFD)
							w.Done(done, 0, 0, 0);
					}
				}
			}
			catch (MySqlException e)
			{
				w.Error(e.Number, e.Message);
				w.Done(done, (ushort)(done == 0xFD ? Error : More | Error), 0, 0);
			}
		}

		// '+' next to a string literal joins strings in T-SQL; MariaDB (PIPES_AS_CONCAT) reads '||'.
		internal static string JoinStrings(string sql)
		{
			return Regex.Replace(sql, @"'(?:[^']|'')*'\s*\+|\+(?=\s*')|'(?:[^']|'')*'", m =>
				m.Value == "+" ? "||" : m.Value.EndsWith("+") ? m.Value.Substring(0, m.Length - 1) + "||" : m.Value);
		}

		int WriteRows(MySqlDataReader reader, Writer w)
		{
			var schema = reader.GetSchemaTable();
			int n = reader.FieldCount;
			var types = new Type[n];
			w.Byte(0x81);
			w.UShort(n);
			for (int i = 0; i < n; i++)
			{
				Type t = types[i] = reader.GetFieldType(i);
				DataRow col = schema.Rows[i];
				w.Int(0);
				w.UShort(0x09);
				if (t == typeof(bool)) { w.Byte(0x68); w.Byte(1); }
				else if (t == typeof(long) || t == typeof(uint) || t == typeof(ulong)) { w.Byte(0x26); w.Byte(8); }
				else if (t == typeof(int) || t == typeof(short) || t == typeof(ushort) || t == typeof(byte) || t == typeof(sbyte)) { w.Byte(0x26); w.Byte(4); }
				else if (t == typeof(decimal))
				{
					w.Byte(0x6A); w.Byte(17);
					w.Byte((byte)Math.Min(38, Math.Max(1, Convert.ToInt32(col["NumericPrecision"]))));
					w.Byte((byte)Convert.ToInt32(col["NumericScale"]));
				}
				else if (t == typeof(double) || t == typeof(float)) { w.Byte(0x6D); w.Byte(8); }
				else if (t == typeof(DateTime)) { w.Byte(0x6F); w.Byte(8); }
				else if (t == typeof(byte[])) { w.Byte(0xA5); w.UShort(8000); }
				else
				{
					types[i] = typeof(string);
					w.Byte(0xE7);
					w.UShort((int)Math.Min(8000, Math.Max(2, 2 * Convert.ToInt64(col["ColumnSize"]))));
					w.Bytes(Collation);
				}
				w.BVarChar(reader.GetName(i));
			}
			int rows = 0;
			while (reader.Read())
			{
				rows++;
				w.Byte(0xD1);
				for (int i = 0; i < n; i++)
				{
					object v = reader.IsDBNull(i) ? null : reader.GetValue(i);
					Type t = types[i];
					if (t == typeof(string))
					{
						if (v == null) { w.UShort(0xFFFF); continue; }
						byte[] s = Encoding.Unicode.GetBytes(v is DateTime d ? d.ToString("yyyy-MM-dd HH:mm:ss") : Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture));
						w.UShort(s.Length);
						w.Bytes(s);
					}
					else if (t == typeof(byte[]))
					{
						if (v == null) { w.UShort(0xFFFF); continue; }
						w.UShort(((byte[])v).Length);
						w.Bytes((byte[])v);
					}
					else if (v == null) w.Byte(0);
					else if (t == typeof(bool)) { w.Byte(1); w.Byte((byte)((bool)v ? 1 : 0)); }
					else if (t == typeof(long) || t == typeof(uint) || t == typeof(ulong)) { w.Byte(8); w.Bytes(BitConverter.GetBytes(Convert.ToInt64(v))); }
					else if (t == typeof(decimal))
					{
						int scale = Convert.ToInt32(schema.Rows[i]["NumericScale"]);
						decimal unscaled = decimal.Truncate(Math.Round((decimal)v, scale) * (decimal)Math.Pow(10, scale));
						int[] bits = decimal.GetBits(unscaled);
						w.Byte(17);
						w.Byte((byte)(unscaled < 0 ? 0 : 1));
						w.Int(bits[0]); w.Int(bits[1]); w.Int(bits[2]); w.Int(0);
					}
					else if (t == typeof(double) || t == typeof(float)) { w.Byte(8); w.Bytes(BitConverter.GetBytes(Convert.ToDouble(v))); }
					else if (t == typeof(DateTime))
					{
						var d = (DateTime)v;
						w.Byte(8);
						w.Int((int)(d.Date - new DateTime(1900, 1, 1)).TotalDays);
						w.Int((int)Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3));
					}
					else { w.Byte(4); w.Int(Convert.ToInt32(v)); }
				}
			}
			return rows;
		}

		// FOR XML AUTO: one element a row, named as the table is written in the query, with its
		// non-null columns as attributes; sent as one XML column over rows of at most 2033
		// characters, which a reader joins back together.
		int WriteXml(MySqlDataReader reader, string element, Writer w)
		{
			var xml = new StringBuilder();
			while (reader.Read())
			{
				xml.Append('<').Append(element);
				for (int i = 0; i < reader.FieldCount; i++)
				{
					if (reader.IsDBNull(i)) continue;
					object v = reader.GetValue(i);
					string s = v is DateTime d ? d.ToString("yyyy-MM-ddTHH:mm:ss") : Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture);
					xml.Append(' ').Append(reader.GetName(i)).Append("=\"").Append(SecurityElement.Escape(s)).Append('"');
				}
				xml.Append("/>");
			}
			w.Byte(0x81);
			w.UShort(1);
			w.Int(0);
			w.UShort(0);
			w.Byte(0xE7);
			w.UShort(4066);
			w.Bytes(Collation);
			w.BVarChar("XML_F52E2B61-18A1-11d1-B105-00805F49916B");
			int rows = 0;
			for (int i = 0; i < xml.Length; i += 2033, rows++)
			{
				byte[] s = Encoding.Unicode.GetBytes(xml.ToString(i, Math.Min(2033, xml.Length - i)));
				w.Byte(0xD1);
				w.UShort(s.Length);
				w.Bytes(s);
			}
			return rows;
		}

		// Reads an RPC message: little-endian numbers, UCS-2 names and typed parameter values.
		class Reader
		{
			readonly byte[] m;
			int p;
			public Reader(byte[] m) { this.m = m; }
			public bool End => p >= m.Length;
			public byte Byte() => m[p++];
			public int UShort() { p += 2; return BitConverter.ToUInt16(m, p - 2); }
			public int Int() { p += 4; return BitConverter.ToInt32(m, p - 4); }
			public byte[] Take(int n) { var b = new byte[n]; Array.Copy(m, p, b, 0, n); p += n; return b; }
			public string Chars(int n) => Encoding.Unicode.GetString(Take(2 * n));

			// TYPE_INFO then the value, for the types a client sends as parameters.
			public object TypedValue()
			{
				byte type = Byte();
				switch (type)
				{
					case 0x30: return (int)Byte();
					case 0x34: return (int)BitConverter.ToInt16(Take(2), 0);
					case 0x38: return Int();
					case 0x7F: return BitConverter.ToInt64(Take(8), 0);
					case 0x32: return Byte() != 0;
					case 0x3E: return BitConverter.ToDouble(Take(8), 0);
					case 0x3D: return DateTimeValue(8);
					case 0x26: case 0x68: case 0x6D: case 0x6F: case 0x6E:
					{
						Byte();
						int n = Byte();
						if (n == 0) return null;
						if (type == 0x68) return Byte() != 0;
						if (type == 0x6F) return DateTimeValue(n);
						if (type == 0x6D) return n == 4 ? (double)BitConverter.ToSingle(Take(4), 0) : BitConverter.ToDouble(Take(8), 0);
						if (type == 0x6E) return n == 4 ? Int() / 10000m : (((long)Int() << 32) | (uint)Int()) / 10000m;
						return n == 1 ? Byte() : n == 2 ? BitConverter.ToInt16(Take(2), 0) : n == 4 ? Int() : (object)BitConverter.ToInt64(Take(8), 0);
					}
					case 0x6A: case 0x6C:
					{
						Byte();
						Byte();
						int scale = Byte(), n = Byte();
						if (n == 0) return null;
						bool positive = Byte() == 1;
						var mag = Take(n - 1).Concat(new byte[16]).ToArray();
						var d = new decimal(BitConverter.ToInt32(mag, 0), BitConverter.ToInt32(mag, 4), BitConverter.ToInt32(mag, 8), !positive, (byte)scale);
						return d;
					}
					case 0xA7: case 0xAF: case 0xE7: case 0xEF: case 0xA5: case 0xAD:
					{
						UShort();
						if (type != 0xA5 && type != 0xAD) Take(5);
						int n = UShort();
						if (n == 0xFFFF) return null;
						byte[] b = Take(n);
						return type == 0xA5 || type == 0xAD ? b : (object)(type >= 0xE7 ? Encoding.Unicode : Latin1).GetString(b);
					}
					case 0x23: case 0x63: case 0x22:
					{
						Int();
						if (type != 0x22) Take(5);
						int n = Int();
						if (n == -1) return null;
						byte[] b = Take(n);
						return type == 0x22 ? b : (object)(type == 0x63 ? Encoding.Unicode : Latin1).GetString(b);
					}
					case 0x27: case 0x2F: case 0x25: case 0x2D:
					{
						Byte();
						int n = Byte();
						if (n == 0xFF) return null;
						byte[] b = Take(n);
						return type == 0x25 || type == 0x2D ? b : (object)Latin1.GetString(b);
					}
					default: throw new NotSupportedException("parameter type 0x" + type.ToString("X2"));
				}
			}

			DateTime DateTimeValue(int n)
			{
				if (n == 4) return new DateTime(1900, 1, 1).AddDays(UShort()).AddMinutes(UShort());
				return new DateTime(1900, 1, 1).AddDays(Int()).AddMilliseconds((uint)Int() / 0.3);
			}
		}

		// Builds a reply's tokens.
		class Writer
		{
			readonly MemoryStream s = new MemoryStream();
			public int Length => (int)s.Length;
			public byte[] ToArray() => s.ToArray();
			public void Byte(byte b) => s.WriteByte(b);
			public void Bytes(byte[] b) => s.Write(b, 0, b.Length);
			public void UShort(int v) { Byte((byte)v); Byte((byte)(v >> 8)); }
			public void Int(int v) => Bytes(BitConverter.GetBytes(v));
			public void BVarChar(string v) { Byte((byte)v.Length); Bytes(Encoding.Unicode.GetBytes(v)); }

			public void Done(byte token, ushort status, ushort command, int rows)
			{
				Byte(token);
				UShort(status);
				UShort(command);
				Bytes(BitConverter.GetBytes((long)rows));
			}

			public void EnvChange(byte type, string newValue, string oldValue)
			{
				Byte(0xE3);
				UShort(3 + 2 * (newValue.Length + oldValue.Length));
				Byte(type);
				BVarChar(newValue);
				BVarChar(oldValue);
			}

			public void Error(int number, string message, byte severity = 16)
			{
				var e = new Writer();
				e.Int(number);
				e.Byte(1);
				e.Byte(severity);
				e.UShort(message.Length);
				e.Bytes(Encoding.Unicode.GetBytes(message));
				// Every error names the server NETSDK with no procedure name and line number 1,
				// whatever SQL ran; SQL Server reports its own server name and the failing
				// statement's procedure and line.
				e.BVarChar("NETSDK");
				e.BVarChar("");
				e.Int(1);
				Byte(0xAA);
				UShort(e.Length);
				Bytes(e.ToArray());
			}
		}
	}
}
