// Stand-in for the commercial NineRays.CryptoSharp library (see Crypto.cs): the encrypted container.
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;

namespace NineRays.CryptoSharp
{
    public interface IEncryptedDirectory
    {
        string Name { get; }
        IEncryptedDirectory Directory(string name);
        void Create();
        IEncryptedFile File(string name);
        IEncryptedDirectory[] GetDirectories();
        IEncryptedFile[] GetFiles();
    }

    public interface IEncryptedFile
    {
        string Name { get; }
        long Length { get; }
        Stream Create();
        Stream OpenRead();
    }

    /// <summary>
    /// An encrypted container file: a clear header (magic and cipher ID) and then the cipher's own
    /// self-describing output over a list of entries, each a kind (folder or file), its path as a
    /// list of names and, for a file, its bytes. The key comes from the password (empty when null).
    /// </summary>
    public sealed class FileAgent
    {
        internal static readonly byte[] Magic = Encoding.ASCII.GetBytes("NRCS-EDC");

        private FileStream output;
        private IEncryptor writer;
        private EncryptedDirectory root;

        public void Create(string fileName, object cipher, object compressor, object hash, string storage, int flags, string password)
        {
            ((ICipherParams)cipher).Key = Key(password);
            output = System.IO.File.Create(fileName);
            output.Write(Magic, 0, Magic.Length);
            new BinaryWriter(output).Write(((IComponentInfo)cipher).ComponentID);
            writer = (IEncryptor)cipher;
            writer.Init(compressor, hash, flags, (sender, buffer, start, size) => output.Write(buffer, start, size));
            root = new EncryptedDirectory(this, new string[0]);
        }

        public void Open(string fileName, string password)
        {
            if (!Crypto.IsContainer(fileName))
                throw new InvalidDataException("Not an encrypted container: " + fileName);
            MemoryStream plain = new MemoryStream();
            using (BinaryReader reader = new BinaryReader(System.IO.File.OpenRead(fileName)))
            {
                reader.ReadBytes(Magic.Length);
                IDecryptor cipher = (IDecryptor)CsComponents.CreateComponent(reader.ReadString());
                ((ICipherParams)cipher).Key = Key(password);
                cipher.Init((sender, buffer, start, size) => plain.Write(buffer, start, size));
                byte[] rest = reader.ReadBytes((int)(reader.BaseStream.Length - reader.BaseStream.Position));
                cipher.Decrypt(rest, 0, rest.Length);
                cipher.Done();
            }
            root = new EncryptedDirectory(this, new string[0]);
            plain.Position = 0;
            BinaryReader entries = new BinaryReader(plain);
            while (plain.Position < plain.Length)
            {
                bool isFile = entries.ReadBoolean();
                string[] path = new string[entries.ReadInt32()];
                for (int i = 0; i < path.Length; i++)
                    path[i] = entries.ReadString();
                EncryptedDirectory parent = root;
                foreach (string name in path.Take(path.Length - 1))
                    parent = parent.Child(name);
                if (isFile)
                    parent.Files.Add(new EncryptedFile(this, path) { Data = entries.ReadBytes(entries.ReadInt32()) });
                else
                    parent.Child(path[path.Length - 1]);
            }
        }

        /// <summary>The root is "\"; other paths are names below it, separated by "\".</summary>
        public IEncryptedDirectory Directory(string path)
        {
            IEncryptedDirectory dir = root;
            foreach (string name in path.Split(new[] { '\\' }, System.StringSplitOptions.RemoveEmptyEntries))
                dir = dir.Directory(name);
            return dir;
        }

        public void Close()
        {
            if (writer != null)
            {
                writer.Done();
                output.Close();
                writer = null;
            }
        }

        private static byte[] Key(string password) =>
            Crypto.ConvertPassword(password ?? "", CsComponents.CreateComponent(Crypto.HashSha256), null);

        internal void WriteEntry(string[] path, byte[] data)
        {
            MemoryStream entry = new MemoryStream();
            BinaryWriter w = new BinaryWriter(entry);
            w.Write(data != null);
            w.Write(path.Length);
            foreach (string name in path)
                w.Write(name);
            if (data != null)
            {
                w.Write(data.Length);
                w.Write(data);
            }
            writer.Encrypt(entry.ToArray(), 0, (int)entry.Length);
        }
    }

    internal sealed class EncryptedDirectory : IEncryptedDirectory
    {
        private readonly FileAgent agent;
        private readonly string[] path;
        private readonly List<EncryptedDirectory> dirs = new List<EncryptedDirectory>();
        internal readonly List<IEncryptedFile> Files = new List<IEncryptedFile>();

        internal EncryptedDirectory(FileAgent agent, string[] path)
        {
            this.agent = agent;
            this.path = path;
        }

        public string Name => path.Length == 0 ? "\\" : path[path.Length - 1];

        /// <summary>The named subfolder, added to this folder's list when it is new.</summary>
        internal EncryptedDirectory Child(string name)
        {
            EncryptedDirectory dir = dirs.FirstOrDefault(d => d.Name == name);
            if (dir == null)
                dirs.Add(dir = new EncryptedDirectory(agent, path.Concat(new[] { name }).ToArray()));
            return dir;
        }

        public IEncryptedDirectory Directory(string name) => Child(name);

        public void Create() => agent.WriteEntry(path, null);

        public IEncryptedFile File(string name) => new EncryptedFile(agent, path.Concat(new[] { name }).ToArray());

        public IEncryptedDirectory[] GetDirectories() => dirs.ToArray();

        public IEncryptedFile[] GetFiles() => Files.ToArray();
    }

    internal sealed class EncryptedFile : IEncryptedFile
    {
        private readonly FileAgent agent;
        private readonly string[] path;
        internal byte[] Data = new byte[0];

        internal EncryptedFile(FileAgent agent, string[] path)
        {
            this.agent = agent;
            this.path = path;
        }

        public string Name => path[path.Length - 1];

        public long Length => Data.Length;

        /// <summary>A stream whose bytes become this file's entry when it is closed.</summary>
        public Stream Create() => new EntryStream(this);

        /// <summary>The file's bytes as a container stream gives them: no read crosses a 4 KB block.</summary>
        public Stream OpenRead() => new BlockStream(Data);

        private sealed class BlockStream : MemoryStream
        {
            internal BlockStream(byte[] data) : base(data, false)
            {
            }

            public override int Read(byte[] buffer, int offset, int count) =>
                base.Read(buffer, offset, (int)System.Math.Min(count, 4096 - Position % 4096));
        }

        private sealed class EntryStream : MemoryStream
        {
            private readonly EncryptedFile file;

            internal EntryStream(EncryptedFile file)
            {
                this.file = file;
            }

            private bool written;

            protected override void Dispose(bool disposing)
            {
                if (disposing && !written)
                {
                    written = true;
                    file.Data = ToArray();
                    file.agent.WriteEntry(file.path, file.Data);
                }
                base.Dispose(disposing);
            }
        }
    }
}
