// Stand-in for the commercial NineRays.CryptoSharp library (see Crypto.cs): the Blowfish component.
using System;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using Org.BouncyCastle.Crypto.Engines;
using Org.BouncyCastle.Crypto.Modes;
using Org.BouncyCastle.Crypto.Paddings;
using Org.BouncyCastle.Crypto.Parameters;

namespace NineRays.CryptoSharp
{
    /// <summary>
    /// Blowfish in CBC mode. The data is gathered until Done, which hands the whole result to the
    /// callback. Encrypted data is self-describing: the compressor and hash IDs and the IV come
    /// first in clear, then the enciphered digest of the plain data followed by the (compressed)
    /// data. Decryption checks the digest, so a wrong key or a changed byte fails in Done.
    /// </summary>
    internal sealed class Blowfish : IComponentInfo, ICipherParams, IEncryptor, IDecryptor
    {
        private MemoryStream data;
        private object compressor, hash;
        private PutDataCallback callback;
        private bool decrypting;

        public string ComponentID => Crypto.CipherBlowfish;

        public byte[] Key { get; set; }

        public void Init(object compressor, object hash, int flags, PutDataCallback callback)
        {
            this.compressor = compressor;
            this.hash = hash;
            this.callback = callback;
            decrypting = false;
            data = new MemoryStream();
        }

        public void Init(PutDataCallback callback)
        {
            this.callback = callback;
            decrypting = true;
            data = new MemoryStream();
        }

        public void Encrypt(byte[] buffer, int start, int size) => data.Write(buffer, start, size);

        public void Decrypt(byte[] buffer, int start, int size) => data.Write(buffer, start, size);

        public void Done()
        {
            byte[] result = decrypting ? Open(data.ToArray()) : Seal(data.ToArray());
            data = null;
            callback(this, result, 0, result.Length);
        }

        private byte[] Seal(byte[] plain)
        {
            MemoryStream output = new MemoryStream();
            BinaryWriter writer = new BinaryWriter(output);
            writer.Write(compressor == null ? "" : ((IComponentInfo)compressor).ComponentID);
            writer.Write(hash == null ? "" : ((IComponentInfo)hash).ComponentID);
            byte[] iv = new byte[8];
            using (RandomNumberGenerator random = RandomNumberGenerator.Create())
                random.GetBytes(iv);
            writer.Write(iv);
            byte[] body = compressor == null ? plain : ((ZipCompressor)compressor).Compress(plain);
            writer.Write(Cipher(true, iv, Digest(hash, plain).Concat(body).ToArray()));
            return output.ToArray();
        }

        private byte[] Open(byte[] sealedData)
        {
            try
            {
                BinaryReader reader = new BinaryReader(new MemoryStream(sealedData));
                object unpacker = CsComponents.CreateComponent(reader.ReadString());
                object check = CsComponents.CreateComponent(reader.ReadString());
                byte[] iv = reader.ReadBytes(8);
                byte[] payload = Cipher(false, iv, reader.ReadBytes(sealedData.Length));
                int digestSize = Digest(check, new byte[0]).Length;
                byte[] body = payload.Skip(digestSize).ToArray();
                byte[] plain = unpacker == null ? body : ((ZipCompressor)unpacker).Decompress(body);
                if (!payload.Take(digestSize).SequenceEqual(Digest(check, plain)))
                    throw new CryptographicException();
                return plain;
            }
            catch (Exception)
            {
                throw new CryptographicException("Data integrity check failed: wrong password or damaged data.");
            }
        }

        private static byte[] Digest(object hash, byte[] plain)
        {
            if (hash == null)
                return new byte[0];
            using (HashAlgorithm algorithm = ((HashFunction)hash).CreateAlgorithm())
                return algorithm.ComputeHash(plain);
        }

        private byte[] Cipher(bool encrypt, byte[] iv, byte[] input)
        {
            PaddedBufferedBlockCipher cipher = new PaddedBufferedBlockCipher(new CbcBlockCipher(new BlowfishEngine()), new Pkcs7Padding());
            cipher.Init(encrypt, new ParametersWithIV(new KeyParameter(Key), iv));
            return cipher.DoFinal(input);
        }
    }
}
