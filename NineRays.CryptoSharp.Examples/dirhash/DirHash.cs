using System;
using System.IO;
using NineRays.CryptoSharp;

/// <summary>
/// This example generates MD5 hashes for all files in a directory.
/// It demostrates using streams for hashing large files with minimal memory footprint.
/// </summary>
class DirHash
{
    static void Main(string[] args)
    {
        try
        {
            //
            // Display logo.
            //
            Console.WriteLine("CryptoSharp Example Directory Hashing");
            Console.WriteLine("Copyright (c) 2007 Sample Vendor. All rights reserved.");

            //
            // Validate arguments.
            //
            if (args.Length != 1)
            {
                Console.WriteLine("\nUsage:\n\tdirhash directory");
                Console.WriteLine("\nIf an argument contains spaces, enclose it in quotes.");
                Console.WriteLine("\nExample:\n\tdirhash \"C:\\My Dir\"\n");
                return;
            }

            //
            // Read all file names in directory.
            //
            string[] files = Directory.GetFiles(args[0]);

            //
            // Prepare hashing engine and get digestion.
            //
            HashingStream hashStream = new HashingStream(new HashMD5());
            FileStream fileStream = null;
            long fileSize;

            // hashStream.Length is taken as the digest size, so one buffer sized once is reused
            // for every file.
            byte[] hash = new byte[hashStream.Length];
            IEncoder encoder = new EncoderHex();

            //
            // Display information.
            //
            Console.WriteLine("\nFile\t\tSize\t\tHash");
            Console.WriteLine("--------\t--------\t--------");

            //
            // Process all files.
            //
            foreach (string file in files)
            {
                try
                {
                    //
                    // Open the file for read only.
                    //
                    fileStream = File.OpenRead(file);
                    // The size is read before hashing, while the stream is still at its start and
                    // open.
                    fileSize = fileStream.Length;

                    //
                    // Close hashing stream to initialize engine.
                    // Connect cryptostream to existing filestream.
                    //
                    hashStream.SetInput(fileStream);
                    // Close runs the hash over the whole input stream and makes the digest
                    // readable; the same engine is then reused for the next file.
                    hashStream.Close();

                    //
                    // Read the digestion.
                    //
                    hashStream.Read(hash, 0, hash.Length);

                    //
                    // Display file name, size and digestion.
                    //
                    Console.Write("{0}\t{1}\t\t",
                        Path.GetFileName(file), fileSize);
                    Console.WriteLine(encoder.Encode(hash, 0, hash.Length));
                }
                catch (Exception e)
                {
                    // Closing here returns the hashing stream to a usable state after a failed
                    // file, so the next file starts clean; the file is listed with its error.
                    hashStream.Close();
                    Console.WriteLine("{0}\t{1}", Path.GetFileName(file), e.Message);
                    continue;
                }
                finally
                {
                    //
                    // Always close the file stream.
                    //
                    if (fileStream != null)
                    {
                        fileStream.Close();
                        // Resetting to null stops the finally block from closing an earlier file
                        // again when the next open throws.
                        fileStream = null;
                    }
                }
            }
        }
        catch (Exception e)
        {
            // Errors outside the per-file loop, such as a missing directory, end the run with only
            // the message printed.
            Console.WriteLine(e.Message);
        }
    }
}
