using System;
using System.IO;
using NineRays;
using NineRays.CryptoSharp;

class FDecr
{
	/// <summary>
	/// Static so WriteDataCallback can reach it; it must be created before Init and Decrypt are
	/// called.
	/// </summary>
	static FileStream outf;

	static void Main(string [] args)
	{
		try
		{
			Console.WriteLine("CryptoSharp Example File Decryption");
			Console.WriteLine("Copyright (c) 2007 9Rays. All rights reserved.");

			if (args.Length != 2)
			{
				Console.WriteLine("\nUsage:\n\tfdecr password file");
				Console.WriteLine("\nIf an argument contains spaces, enclose it in quotes.");
				Console.WriteLine("\nExample:\n\tfdecr \"My Password\" C:\\Datafiles\\MyFile.doc.enc\n");
				return;
			}

			//Create various components required for the decryption operation.
			Object cipher = CsComponents.CreateComponent (Crypto.CipherBlowfish);
			if (cipher == null)
			{
				Console.WriteLine("\nRequired Blowfish cipher not found.\n");
				return;
			}
			Object hash = CsComponents.CreateComponent (Crypto.HashSha256);
			if (hash == null)
			{
				Console.WriteLine("\nRequired SHA-256 hash function not found.\n");
				return;
			}

			//Convert the password to a key.
			((ICipherParams)cipher).Key = Crypto.ConvertPassword (args[0], hash, null);

			String ext = Path.GetExtension(args[1]);
			// Exact, case-sensitive comparison, so ".ENC" is rejected.
			if (ext != ".enc")
			{
				Console.WriteLine("\nEncrypted file must have .enc extension.\n");
				return;
			}

			// Strips only the last extension, e.g. "MyFile.doc.enc" becomes "MyFile.doc".
			String outputFile = args[1].Substring(0, args[1].Length-ext.Length);

			//Prepare the encrypted input file for reading and create the output file for writing.
			using FileStream inf = File.OpenRead (args[1]);
			outf = File.Create (outputFile);

			try
			{
				//Decrypt the data using the selected cipher and key.
				//The decrypted data is passed to WriteDataCallback, which writes it to the output file.
				((IDecryptor)cipher).Init(new PutDataCallback(WriteDataCallback));
				byte [] buffer = new byte [65536];	//64KB
				long left = inf.Length;
				while (left > 0)
				{
					// The cast cannot overflow because size never exceeds 65536.
					int size = (int) Math.Min (left, buffer.Length);
					inf.ReadExactly (buffer, 0, size);
					((IDecryptor)cipher).Decrypt (buffer, 0, size);
					left -= size;
				}
				((IDecryptor)cipher).Done();
			}
			catch
			{
				// A failed decryption (a wrong password, damaged data) leaves no partial output.
				outf.Close();
				File.Delete (outputFile);
				throw;
			}

			inf.Close();
			// Closed only after Done, because Done can still pass final data to WriteDataCallback.
			outf.Close();
			// Deletion runs only after Done and both closes succeed; any earlier exception skips
			// it, so the encrypted file is kept.
			File.Delete (args[1]);
			Console.WriteLine ("Done!");
		}
		catch (Exception ex)
		{
			Console.WriteLine(ex.Message);
		}
	}

	private static void WriteDataCallback(Object sender, Byte [] buffer, int start, int size)
	{
		outf.Write (buffer, start, size);
	}
}
