/*
 * Verifies the one XML signature in a document against an RSA key imported from an embedded CSP
 * blob, and encrypts a serialized document with the same key in 32-byte chunks, rewinding the
 * output for the caller. Problems during verification are logged and reported as false, never
 * thrown.
 */
using System;
using System.IO;
using System.Security.Cryptography;
using System.Security.Cryptography.Xml;
using System.Xml;

namespace Pridelio.ActivationTool.Core
{
    internal class XmlRsaManager
    {
        private readonly RSACryptoServiceProvider _cryptoServiceProvider;

        private readonly string _publicKey = "BgIAAACkAABSU0ExAAQAAAEAAQCBon399eQkTIqPL4hIJ1Bo6gRFKezHzOzIB87AJiyKHnl69KDM/Pg2nKwJNca6XiA4mzFJ69/wUf6yy+pjnQKxLHbT5MPq40yhjdTHuo6v0p7LcNUZs5e+kkN/qlEVSaaR8ukwUkXysDIkgEFP9QTW23QDnLJ/FSf+7sgWs2fbKnL9Hr4y62KHgmCQ2x8kaAnanV5WJ/qiekqVoUSTUI5bSEZjfCfbLues3GfQu5sIY2UE1HNfBidsLDik7AnA9/lSit2d4gsLwwHApQQxePrCvetSIpvp8sHc0sXBZIlkztnmFnZMuLxd+0nkG8SDL/Ufs46EqEHdPO5pb44BzDLj";

        #region constructors

        public XmlRsaManager()
        {
            _cryptoServiceProvider = new RSACryptoServiceProvider();
            _cryptoServiceProvider.ImportCspBlob(Convert.FromBase64String(_publicKey));
        }

        #endregion constructors

        #region public functions

        internal virtual bool VerifyXmlSignature(XmlDocument doc)
        {
            bool result = false;

            try
            {
                var signedXm = new SignedXml(doc);

                // Exactly one Signature element, matched by qualified name anywhere in the
                // document, is accepted; zero or several throw into the catch, which yields false.
                XmlNodeList signatures = doc.GetElementsByTagName("Signature");
                if (signatures.Count == 0)
                {
                    throw new CryptographicException("Cannot find Signature element");
                }

                if (signatures.Count > 1)
                {
                    throw new CryptographicException("More then one signature found for document.");
                }

                signedXm.LoadXml((XmlElement)signatures[0]);

                result = signedXm.CheckSignature(_cryptoServiceProvider);
            }
            catch (Exception ex)
            {
                LoggerHelper.LogError(ex.Message, ex);
            }

            return result;
        }

        internal void Encrypt(XmlDocument doc, Stream outStream)
        {
            using (var ms = new MemoryStream())
            {
                doc.Save(ms);
                Encrypt(ms, outStream);
            }
        }

        #endregion public functions

        #region helper methods

        private void Encrypt(Stream inStream, Stream outStream)
        {
            Encrypt(inStream, outStream, 32);
        }

        private void Encrypt(Stream inStream, Stream outStream, int bytesToRead)
        {
            if (inStream.CanSeek)
            {
                // Needed because doc.Save leaves the memory stream positioned at its end; without
                // rewinding, the first Read would return 0 and nothing would be written.
                inStream.Seek(0, SeekOrigin.Begin);
            }

            var bytes = new byte[bytesToRead];

            int count;
            while ((count = inStream.Read(bytes, 0, bytes.Length)) > 0)
            {
                // Encrypting only the bytes actually read keeps a short last chunk, say 10 of 32
                // bytes, free of leftovers from the previous read.
                var readOnlyBytes = new byte[count];
                Array.Copy(bytes, readOnlyBytes, count);
                // False selects PKCS#1 v1.5 padding; each chunk becomes one block the length of
                // the key's modulus.
                byte[] encryptedBytes = _cryptoServiceProvider.Encrypt(readOnlyBytes, false);
                outStream.Write(encryptedBytes, 0, encryptedBytes.Length);
            }

            // Requires a seekable output stream; rewinding lets the caller read the ciphertext
            // from the start.
            outStream.Seek(0, SeekOrigin.Begin);
        }

        #endregion helper methods
    }
}
