/*
 * Checks XmlRsaManager's signature check on malformed documents and the block layout of Encrypt.
 */
using Pridelio.ActivationTool.Core;
using System.IO;
using System.Xml;
using Xunit;

namespace PridelioActivationTool.Tests
{
    public class XmlRsaManagerTests
    {
        private static XmlDocument Doc(string xml)
        {
            var doc = new XmlDocument();
            doc.LoadXml(xml);
            return doc;
        }

        [Fact]
        public void VerifyXmlSignatureRefusesAnUnsignedDocumentAndOneWithTwoSignatures()
        {
            var manager = new XmlRsaManager();
            const string signature = "<Signature xmlns=\"http://www.w3.org/2000/09/xmldsig#\"><SignedInfo /></Signature>";

            Assert.False(manager.VerifyXmlSignature(Doc("<License />")));
            // An element with two Signature children is refused, just as one with none.
            Assert.False(manager.VerifyXmlSignature(Doc("<License>" + signature + signature + "</License>")));
        }

        [Fact]
        public void EncryptWritesOneKeySizedBlockPerChunkOf32Bytes()
        {
            XmlDocument doc = Doc("<ActivationRequest><Token>" + new string('x', 100) + "</Token></ActivationRequest>");
            long plainLength;
            using (var plain = new MemoryStream())
            {
                doc.Save(plain);
                plainLength = plain.Length;
            }

            using (var encrypted = new MemoryStream())
            {
                new XmlRsaManager().Encrypt(doc, encrypted);

                // Each started 32-byte chunk of the saved XML gives a 128-byte block; 150 bytes
                // would give 5 blocks, 640 bytes. Position 0 shows that Encrypt leaves the stream
                // rewound.
                Assert.Equal((plainLength + 31) / 32 * 128, encrypted.Length);
                Assert.Equal(0, encrypted.Position);
            }
        }
    }
}
