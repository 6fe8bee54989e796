// Stand-in for the commercial NineRays.CryptoSharp library (see Crypto.cs): the shredder.
using System;
using System.IO;
using System.Security.Cryptography;

namespace NineRays.CryptoSharp
{
    public interface IShredder
    {
        int NumberOfPasses { get; set; }
        void Shred(string path);
    }

    /// <summary>
    /// Overwrites a file with random bytes NumberOfPasses times, then deletes it. Given a folder,
    /// it does so to every file below it and removes the folders.
    /// </summary>
    public sealed class WinShredder : IComponentInfo, IShredder
    {
        public string ComponentID => Crypto.WinShredder;

        public int NumberOfPasses { get; set; } = 1;

        public void Shred(string path)
        {
            if (Directory.Exists(path))
            {
                foreach (string file in Directory.GetFiles(path, "*", SearchOption.AllDirectories))
                    Shred(file);
                Directory.Delete(path, true);
                return;
            }
            byte[] buffer = new byte[64 * 1024];
            using (RandomNumberGenerator random = RandomNumberGenerator.Create())
            using (FileStream file = new FileStream(path, FileMode.Open, FileAccess.Write))
            {
                for (int pass = 0; pass < NumberOfPasses; pass++)
                {
                    file.Position = 0;
                    for (long left = file.Length; left > 0; left -= buffer.Length)
                    {
                        random.GetBytes(buffer);
                        file.Write(buffer, 0, (int)Math.Min(left, buffer.Length));
                    }
                    file.Flush(true);
                }
            }
            File.Delete(path);
        }
    }
}
