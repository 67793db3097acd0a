// Stand-in for the FSUIPC client library (no registry serves it). It holds only the members the
// two programs call and works on the simulator's stand-in: a 65536-byte file named by the
// environment variable FSUIPC_SIM, one byte per offset, values little-endian, strings
// zero-terminated. Every program that opens it shares it, as they share the simulator.
namespace FSUIPC {
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.IO;
    using System.Text;

    public enum FSUIPCError { FSUIPC_ERR_OK, FSUIPC_ERR_NOTOPEN, FSUIPC_ERR_SENDMSG, FSUIPC_ERR_DATA }

    public class FSUIPCException : Exception {
        public FSUIPCException(FSUIPCError code, string message) : base(message) { FSUIPCErrorCode = code; }
        public FSUIPCError FSUIPCErrorCode { get; }
    }

    public abstract class OffsetBase {
        internal abstract void Write(Stream sim);
        internal abstract void Read(byte[] sim);
    }

    public class Offset<T> : OffsetBase {
        private readonly int address;
        private readonly int length;
        private T value;
        private bool set;
        private byte[] lastRead;

        public Offset(int address) : this(address, 0) { }

        public Offset(int address, int length) {
            this.address = address;
            this.length = length;
            if (typeof(T) == typeof(BitArray)) value = (T)(object)new BitArray(length * 8);
            else if (typeof(T) == typeof(string)) value = (T)(object)"";
            lock (FSUIPCConnection.Offsets) FSUIPCConnection.Offsets.Add(this);
        }

        public bool WriteOnly { get; set; }

        public T Value {
            get { return value; }
            set { this.value = value; set = true; }
        }

        private byte[] ToBytes() {
            object v = value;
            if (v is BitArray) { var b = new byte[length]; ((BitArray)v).CopyTo(b, 0); return b; }
            if (v is string) { var b = new byte[length]; Encoding.ASCII.GetBytes((string)v, 0, Math.Min(((string)v).Length, length - 1), b, 0); return b; }
            if (v is byte) return new[] { (byte)v };
            if (v is short) return BitConverter.GetBytes((short)v);
            if (v is int) return BitConverter.GetBytes((int)v);
            if (v is long) return BitConverter.GetBytes((long)v);
            // Every type not matched above is stored as an 8-byte double in this stub, whereas the
            // real client library also handles types such as float and the unsigned integers in
            // their own sizes.
            return BitConverter.GetBytes((double)v);
        }

        internal override void Write(Stream sim) {
            byte[] bytes = ToBytes();
            bool changedBits = value is BitArray && lastRead != null && !((IStructuralEquatable)bytes).Equals(lastRead, StructuralComparisons.StructuralEqualityComparer);
            if (!set && !changedBits) return;
            set = false;
            sim.Seek(address, SeekOrigin.Begin);
            sim.Write(bytes, 0, bytes.Length);
        }

        internal override void Read(byte[] sim) {
            if (WriteOnly) return;
            object v;
            if (typeof(T) == typeof(BitArray)) { lastRead = new byte[length]; Array.Copy(sim, address, lastRead, 0, length); v = new BitArray(lastRead); }
            else if (typeof(T) == typeof(string)) { int end = Array.IndexOf(sim, (byte)0, address, length); v = Encoding.ASCII.GetString(sim, address, (end < 0 ? address + length : end) - address); }
            else if (typeof(T) == typeof(byte)) v = sim[address];
            else if (typeof(T) == typeof(short)) v = BitConverter.ToInt16(sim, address);
            else if (typeof(T) == typeof(int)) v = BitConverter.ToInt32(sim, address);
            else if (typeof(T) == typeof(long)) v = BitConverter.ToInt64(sim, address);
            else v = BitConverter.ToDouble(sim, address);
            value = (T)v;
        }
    }

    public static class FSUIPCConnection {
        internal static readonly List<OffsetBase> Offsets = new List<OffsetBase>();
        private static string sim;

        public static void Open() {
            string file = Environment.GetEnvironmentVariable("FSUIPC_SIM");
            if (string.IsNullOrEmpty(file) || !File.Exists(file)) throw new FSUIPCException(FSUIPCError.FSUIPC_ERR_NOTOPEN, "No flight simulator found");
            sim = file;
        }

        /// <summary>Writes every offset set since the last call, then reads every offset that is not WriteOnly.</summary>
        public static void Process() {
            if (sim == null) throw new FSUIPCException(FSUIPCError.FSUIPC_ERR_NOTOPEN, "The connection is not open");
            byte[] bytes;
            try {
                using (var stream = new FileStream(sim, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)) {
                    lock (Offsets) foreach (var offset in Offsets) offset.Write(stream);
                    stream.Flush();
                    bytes = new byte[65536];
                    stream.Seek(0, SeekOrigin.Begin);
                    int read = 0;
                    while (read < bytes.Length && stream.Read(bytes, read, bytes.Length - read) is int n && n > 0) read += n;
                }
            }
            catch (IOException ex) {
                throw new FSUIPCException(FSUIPCError.FSUIPC_ERR_SENDMSG, "The simulator has gone: " + ex.Message);
            }
            lock (Offsets) foreach (var offset in Offsets) offset.Read(bytes);
        }

        public static void Close() { sim = null; }
    }
}
