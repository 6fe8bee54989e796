// Stand-in for the commercial NineRays.CryptoSharp library, which no registry serves.
// It holds only the members that the tools and the DriveClean program call; the work is real
// (Blowfish from BouncyCastle, SHA-256 and MD5 from System.Security.Cryptography, Deflate from
// System.IO.Compression), and the data formats are this stand-in's own.
using System;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Security.Cryptography;
using System.Text;

namespace NineRays.CryptoSharp
{
    /// <summary>Receives output data from an encryptor or decryptor.</summary>
    public delegate void PutDataCallback(object sender, byte[] buffer, int start, int size);

    [Flags]
    public enum ComponentTypeFlags
    {
        Cipher = 1,
        Hash = 2
    }

    public interface IComponentInfo
    {
        string ComponentID { get; }
    }

    public interface ICipherParams
    {
        byte[] Key { get; set; }
    }

    public interface IEncryptor
    {
        void Init(object compressor, object hash, int flags, PutDataCallback callback);
        void Encrypt(byte[] buffer, int start, int size);
        void Done();
    }

    public interface IDecryptor
    {
        void Init(PutDataCallback callback);
        void Decrypt(byte[] buffer, int start, int size);
        void Done();
    }

    public interface IEncoder
    {
        string Encode(byte[] data, int start, int length);
    }

    public static class Crypto
    {
        public const string CipherBlowfish = "Blowfish";
        public const string NullCipher = "NullCipher";
        public const string HashSha256 = "SHA-256";
        public const string NullHash = "NullHash";
        public const string WinShredder = "WinShredder";
        public const string CompressorZip = "Zip";
        public const string ContainerStorage = "Container";

        /// <summary>Turns a password into a key: the hash of the salt followed by the UTF-8 password.</summary>
        public static byte[] ConvertPassword(string password, object hash, byte[] salt)
        {
            byte[] text = Encoding.UTF8.GetBytes(password);
            using (HashAlgorithm algorithm = ((HashFunction)hash).CreateAlgorithm())
                return algorithm.ComputeHash(salt == null ? text : salt.Concat(text).ToArray());
        }

        /// <summary>True when the file starts with the container header that FileAgent writes.</summary>
        public static bool IsContainer(string fileName)
        {
            byte[] head = new byte[FileAgent.Magic.Length];
            using (FileStream file = File.OpenRead(fileName))
                return file.Read(head, 0, head.Length) == head.Length && head.SequenceEqual(FileAgent.Magic);
        }
    }

    public static class CsComponents
    {
        private static IComponentInfo[] All() =>
            new IComponentInfo[] { new Blowfish(), new Sha256Hash(), new HashMD5(), new ZipCompressor(), new WinShredder() };

        /// <summary>A new component with that ID, or null when there is none.</summary>
        public static object CreateComponent(string componentID) =>
            All().FirstOrDefault(c => c.ComponentID == componentID);

        public static IComponentInfo[] GetComponentList(ComponentTypeFlags flags) =>
            All().Where(c => (flags.HasFlag(ComponentTypeFlags.Cipher) && c is IEncryptor)
                          || (flags.HasFlag(ComponentTypeFlags.Hash) && c is HashFunction)).ToArray();
    }

    public abstract class HashFunction : IComponentInfo
    {
        public abstract string ComponentID { get; }
        internal abstract HashAlgorithm CreateAlgorithm();
    }

    internal sealed class Sha256Hash : HashFunction
    {
        public override string ComponentID => Crypto.HashSha256;
        internal override HashAlgorithm CreateAlgorithm() => SHA256.Create();
    }

    public sealed class HashMD5 : HashFunction
    {
        public override string ComponentID => "MD5";
        internal override HashAlgorithm CreateAlgorithm() => MD5.Create();
    }

    /// <summary>Zip (Deflate) compression.</summary>
    internal sealed class ZipCompressor : IComponentInfo
    {
        public string ComponentID => Crypto.CompressorZip;

        internal byte[] Compress(byte[] data)
        {
            MemoryStream packed = new MemoryStream();
            using (DeflateStream deflate = new DeflateStream(packed, CompressionLevel.Optimal))
                deflate.Write(data, 0, data.Length);
            return packed.ToArray();
        }

        internal byte[] Decompress(byte[] data)
        {
            MemoryStream unpacked = new MemoryStream();
            using (DeflateStream inflate = new DeflateStream(new MemoryStream(data), CompressionMode.Decompress))
                inflate.CopyTo(unpacked);
            return unpacked.ToArray();
        }
    }

    /// <summary>
    /// Hashes a whole input stream: Close reads the input set by SetInput to its end, after which
    /// Read gives the digest; Length is the digest size.
    /// </summary>
    public sealed class HashingStream
    {
        private readonly HashFunction hash;
        private Stream input;
        private byte[] digest = new byte[0];
        private int position;

        public HashingStream(HashFunction hash)
        {
            this.hash = hash;
        }

        public long Length
        {
            get
            {
                using (HashAlgorithm algorithm = hash.CreateAlgorithm())
                    return algorithm.HashSize / 8;
            }
        }

        public void SetInput(Stream input)
        {
            this.input = input;
        }

        public void Close()
        {
            Stream source = input;
            input = null;
            position = 0;
            if (source != null)
                using (HashAlgorithm algorithm = hash.CreateAlgorithm())
                    digest = algorithm.ComputeHash(source);
        }

        public int Read(byte[] buffer, int offset, int count)
        {
            int n = Math.Min(count, digest.Length - position);
            Array.Copy(digest, position, buffer, offset, n);
            position += n;
            return n;
        }
    }

    public sealed class EncoderHex : IEncoder
    {
        public string Encode(byte[] data, int start, int length) =>
            BitConverter.ToString(data, start, length).Replace("-", "");
    }
}
