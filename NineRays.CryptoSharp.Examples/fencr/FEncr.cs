using System;
using System.IO;
using NineRays.CryptoSharp;

/// <summary>
/// Main CryptoSharp Example FileEncryption application class.
/// </summary>
class FEncr
{
  /// <summary>
  /// Static so the write callback can reach it; it must be open before Init, Encrypt or Done hand
  /// data to the callback.
  /// </summary>
  static FileStream outf;

  /// <summary>
  /// CryptoSharp Version 1.0 Example File Encryption.
  /// Encrypts and compresses using Blowfish, SHA-256, and Pkzip/Deflate.
  /// Use with unencrypted file input only, whether they are already 
  /// compressed or not.
  /// </summary>
  /// <param name="args">Specify <password, inputfile> to create encrypted
  /// output in a .enc file extension. If there are any spaces in the 
  /// arguments, enclose them in quotes.</param>
  static void Main(string[] args)
  {
    // CryptoSharp File Encryption.

    try
    {
      Console.WriteLine("CryptoSharp Example File Encryption");
      Console.WriteLine("Copyright (c) 2007 Example Corp. All rights reserved.");

      if (args.Length != 2)
      {
        Console.WriteLine("\nUsage:\n\tfencr password file");
        Console.WriteLine("\nIf an argument contains spaces, enclose it in quotes.");
        Console.WriteLine("\nExample:\n\tfencr \"My Password\" C:\\Datafiles\\MyFile.doc\n");
        return;
      }

      // Create the Blowfish cipher.

      object cipher = CsComponents.CreateComponent(Crypto.CipherBlowfish);
      if (cipher == null)
      {
        Console.WriteLine("\nRequired Blowfish cipher not found.\n");
        return;
      }

      // Create the SHA-256 hash.

      object hash = CsComponents.CreateComponent(Crypto.HashSha256);
      if (hash == null)
      {
        Console.WriteLine("\nRequired SHA-256 hash function not found.\n");
        return;
      }

      // Create the WinShredder.

      object shred = CsComponents.CreateComponent(Crypto.WinShredder);
      if (shred == null)
      {
        Console.WriteLine("\nNo shredder found.\n");
        return;
      }

      using FileStream inf = File.OpenRead(args[1]);
      // File.Create overwrites any existing file with the added extension.
      outf = File.Create(args[1] + ".enc");

      try
      {
        // Convert our coded password to a good passphrase.

        ((ICipherParams)cipher).Key =
            Crypto.ConvertPassword(args[0], hash, null);

        // Initialize the cipher encrypt/compress callback.
        // Add PKZip (Deflate) compression to the cipher.

        ((IEncryptor)cipher).Init(CsComponents.CreateComponent(Crypto.CompressorZip),
  hash, 0, new PutDataCallback(WriteDataCallback));

        byte[] buffer = new byte[65536];  // encrypt in chunks.
        long n = inf.Length;
        while (n > 0)
        {
          // Math.Min keeps each chunk within the buffer and the int range; a 150000-byte file goes
          // in chunks of 65536, 65536 and 18928.
          int bytesread = (int)Math.Min(n, buffer.Length);
          inf.ReadExactly(buffer, 0, bytesread);
          ((IEncryptor)cipher).Encrypt(buffer, 0, bytesread);
          n -= bytesread;
        }

        ((IEncryptor)cipher).Done();
      }
      catch
      {
        // A failed encryption leaves no partial output; the original is kept.
        outf.Close();
        File.Delete(args[1] + ".enc");
        throw;
      }

      inf.Close();
      // Done may still push final bytes through the callback, so the output stream stays open
      // until after it and is closed before the original is shredded.
      outf.Close();

      ((IShredder)shred).Shred(args[1]);

      Console.WriteLine("Done!");
    }
    catch (Exception e)
    {
      // Any failure ends here before the shred call, so the original is erased only after a
      // completed run.
      Console.WriteLine(e.Message);
    }
  }

  // Our encrypt callback.

  static void WriteDataCallback(object sender, byte[] buffer, int start, int size)
  {
    // Receives the compressed, encrypted output as the encryptor produces it.
    outf.Write(buffer, start, size);
  }

}
