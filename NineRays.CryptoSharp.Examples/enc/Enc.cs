using System;
using System.IO;

namespace NineRays.CryptoSharp.Examples
{
    using NineRays.CryptoSharp;

#region Examples
    /// <summary>
    /// Performs strong/fast file or directory encryption/decryption.
    /// Encryption: enc file_or_directory
    /// Decryption: enc encrypted_file
    /// Data integrity and tamper checking are performed via SHA-256 hash.
    /// </summary>
    class Enc
    {
        static void Main(string[] args)
        {
            try
            {
                Console.WriteLine("CryptoSharp Example File/Directory Encryption");
                Console.WriteLine("Copyright (c) 2007 Northwind Labs. All rights reserved.");

                if (args.Length != 1)
                {
                    Console.WriteLine("\nUsage:\n\tenc file_or_directory");
                    Console.WriteLine("\nIf an argument contains spaces, enclose it in quotes.");
                    Console.WriteLine("\nExample:\n\tenc \"C:\\My Dir\"\n");
                    Console.WriteLine("\nDecryption:\n\tenc encrypted_file");
                    return;
                }

                // Check file/dir existence.
                bool dir = Directory.Exists(args[0]);
                if (!dir && !File.Exists(args[0]))
                    throw new FileNotFoundException("File or directory not found.", args[0]);

                bool isContainer = false;

                // Check if the file is already an encrypted container file.
                if (!dir)
                    isContainer = Crypto.IsContainer(args[0]);

                if (isContainer)
                {
                    // Decrypt.
                    Decryptor decryptor = new Decryptor(args[0]);
                    decryptor.Decrypt();
                }
                else
                {
                    // Encrypt.
                    Encryptor encryptor = new Encryptor(args[0]);
                    encryptor.Encrypt();
                }

                Console.WriteLine("Done!");
            }
            catch (Exception ex)
            {
                // All failures, including bad arguments inside the work, end here as a printed
                // message.
                Console.WriteLine(ex.Message);
            }
        }
    }

    /// <summary>
    /// Encrypts to a container file.
    /// </summary>
    class Encryptor
    {
        private const string defExt = ".edc";   // Use this extension for encrypted container files.
        private bool dir;
        private string fileName;
        private byte[] buf = new byte[64 * 1024];   // Copy buffer.

        internal Encryptor(string fname)
        {
            // Check existence.
            if (File.Exists(fname))
                dir = false;
            else if (Directory.Exists(fname))
                dir = true;
            else
                throw new FileNotFoundException("File or directory not found; nothing to encrypt.", fname);
            fileName = fname;
        }

        // Do encryption.
        internal void Encrypt()
        {
            // Choose cipher (select from available).
            object cipher = CsComponents.CreateComponent(Crypto.CipherBlowfish);
            if (cipher == null)
            {
                // If not found, try all.
                IComponentInfo[] list = CsComponents.GetComponentList(ComponentTypeFlags.Cipher);
                foreach (IComponentInfo ci in list)
                {
                    // The null cipher is skipped so the fallback never produces an unencrypted
                    // container; the first other cipher listed is taken.
                    if (ci.ComponentID == Crypto.NullCipher)
                        continue;
                    cipher = CsComponents.CreateComponent(ci.ComponentID);
                    break;
                }
                if (cipher == null)
                    throw new Exception("No cipher found.");
            }

            // Choose hash (select from available).
            object hash = CsComponents.CreateComponent(Crypto.HashSha256);
            // If neither SHA-256 nor any non-null hash is available, hash stays null and is passed
            // on as is.
            if (hash == null)
            {
                // If not found, try all.
                IComponentInfo[] list = CsComponents.GetComponentList(ComponentTypeFlags.Hash);
                foreach (IComponentInfo ci in list)
                {
                    if (ci.ComponentID == Crypto.NullHash)
                        continue;
                    hash = CsComponents.CreateComponent(ci.ComponentID);
                    break;
                }
            }

			// Choose shredder.
			object shredder = CsComponents.CreateComponent(Crypto.WinShredder);
			if (shredder == null)
				throw new Exception("No shredder found.");

			// If the output file already exists, do not overwrite.
			if (File.Exists(fileName + defExt))
				throw new Exception("Output file already exists.");

			// Initialize container.
			FileAgent fa = new FileAgent();
			// The compressor is created inline without a null check, unlike the cipher, hash and
			// shredder.
			fa.Create(fileName + defExt, cipher, CsComponents.CreateComponent(Crypto.CompressorZip), hash, Crypto.ContainerStorage, 0, null);

			// Perform encryption.
			try
			{
				if (dir)
					EncryptDir(fa.Directory("\\"), this.fileName);
				else
					EncryptFile(fa.Directory("\\"), this.fileName);
			}
			catch
			{
				// A failed encryption closes the container and leaves none behind; the original stays.
				fa.Close();
				File.Delete(fileName + defExt);
				throw;
			}

			// Cleanup.
			fa.Close();

			// Securely erase the original file, if no errors occured.
			((IShredder)shredder).Shred(this.fileName);
		}

		private void EncryptFile(IEncryptedDirectory edir, string fname)
		{
			// Encrypt file to encrypted directory.
			// Prepare.
			using FileStream inf = File.OpenRead(fname);
			// Get encrypted stream and write to it.
			IEncryptedFile ef = edir.File(Path.GetFileName(fname));
			using Stream outf = ef.Create();
			long leftToWrite = inf.Length;
			while (leftToWrite > 0)
			{
				// The chunk size is at most the 64 KB buffer, so the cast to int cannot overflow;
				// e.g. 150000 bytes go as 65536, 65536, 18928.
				int nread = (int)Math.Min(leftToWrite, buf.Length);
				inf.ReadExactly(buf, 0, nread);
				outf.Write(buf, 0, nread);
				leftToWrite -= nread;
			}
			// Cleanup.
			outf.Close();
			inf.Close();
		}

		private void EncryptDir(IEncryptedDirectory edir, string dirname)
		{
			// Encrypt directory to the encrypted container file.
			// Prepare.
			IEncryptedDirectory dir = edir.Directory(Path.GetFileName(dirname));
			// The entry for this directory must exist before its subdirectories and files are
			// added beneath it.
			dir.Create();
			// Process subdirectories.
			string[] subDirs = Directory.GetDirectories(dirname);
			foreach (string subDirName in subDirs)
				EncryptDir(dir, subDirName);
			// Process files.
			string[] files = Directory.GetFiles(dirname);
			foreach (string fname in files)
				EncryptFile(dir, fname);
		}
    }

    /// <summary>
    /// Decrypts from a container file directly to a target directory (or file).
    /// </summary>
    class Decryptor
    {
        private string fileName;
        private byte[] buf = new byte[64 * 1024];   // Copy buffer.

        internal Decryptor(string fname)
        {
            fileName = fname;
        }

        // Do decryption.
        internal void Decrypt()
        {
            // Initialize container.
            FileAgent fa = new FileAgent();
            fa.Open(fileName, null);

            // Decrypt files to the target directory.
            DecryptDir(fa.Directory("\\"), Path.GetDirectoryName(Path.GetFullPath(fileName)) + Path.DirectorySeparatorChar);
            // Cleanup.
            fa.Close();
            // Remove the encrypted file.
            File.Delete(fileName);
        }

        private void DecryptFile(IEncryptedFile efile, string fname)
        {
            // Decrypt file.
            // Prepare.
            using FileStream outf = File.Create(fname);
            using Stream inf = efile.OpenRead();
            long leftToWrite = efile.Length;
            while (leftToWrite > 0)
            {
                // Bytes left come from the entry's stored length, not from the stream, so at most
                // the buffer size is cast to int. A read may give fewer bytes than asked: read on
                // until the chunk is whole.
                int nread = (int)Math.Min(leftToWrite, buf.Length);
                inf.ReadExactly(buf, 0, nread);
                outf.Write(buf, 0, nread);
                leftToWrite -= nread;
            }
            // Cleanup.
            inf.Close();
            outf.Close();
        }

        private void DecryptDir(IEncryptedDirectory edir, string dirname)
        {
            // Decrypt files to directory.

            // Process subdirectories.
            IEncryptedDirectory[] subDirs = edir.GetDirectories();
            foreach (IEncryptedDirectory subdir in subDirs)
            {
                // Every entry name from the container is checked before anything is created on
                // disk.
                string subPath = EntryPath(dirname, subdir.Name);
                Directory.CreateDirectory(subPath);
                // Children are resolved against the subdirectory path, which again needs a
                // trailing separator for concatenation.
                DecryptDir(subdir, subPath + Path.DirectorySeparatorChar);
            }

            // Process files.
            IEncryptedFile[] files = edir.GetFiles();
            foreach (IEncryptedFile efile in files)
                DecryptFile(efile, EntryPath(dirname, efile.Name));
        }

        // Resolves an entry name below the given directory; the result must stay inside it.
        private static string EntryPath(string dirname, string name)
        {
            // The parent is normalized and given a trailing separator so the prefix test below
            // cannot match a sibling such as "C:\dir2" against "C:\dir".
            string parent = Path.GetFullPath(dirname);
            if (!parent.EndsWith(Path.DirectorySeparatorChar.ToString()))
                parent += Path.DirectorySeparatorChar;
            // A rooted name would discard dirname when concatenated, so it is rejected before
            // resolving. Empty names are refused too, since they would map onto the parent
            // directory.
            if (string.IsNullOrEmpty(name) || Path.IsPathRooted(name))
                throw new IOException("Invalid entry name in container: " + name);
            string full = Path.GetFullPath(dirname + name);
            // Normalizing first resolves any ".." in the entry name, so a name like "..\x" lands
            // outside the parent, fails the prefix check and is rejected. An equal-length result
            // would be the parent itself, which is also refused.
            if (full.Length <= parent.Length || !full.StartsWith(parent, StringComparison.OrdinalIgnoreCase))
                throw new IOException("Invalid entry name in container: " + name);
            return full;
        }
    }
    #endregion
}
