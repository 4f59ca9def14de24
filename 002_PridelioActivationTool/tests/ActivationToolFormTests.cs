/*
 * Drives ActivationToolForm end to end. Each test shows a real form with its service address,
 * request-file chooser and sometimes its signature check replaced, clicks Activate, and compares
 * the texts of the dialogs DialogAnswerer answered. Local HttpListeners play the service: Serve
 * answers once with a fixed status and body, and RefusingLicenseService refuses with an error
 * code. An address from FreeAddress, where nothing listens, takes the offline path.
 */
using Pridelio.ActivationTool;
using Pridelio.ActivationTool.Core;
using Pridelio.ActivationTool.Properties;
using Pridelio.LicenseService;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading.Tasks;
using System.Windows.Forms;
using System.Xml;
using Xunit;

namespace PridelioActivationTool.Tests
{
    public class ActivationToolFormTests
    {
        /// <summary>
        /// An address on this machine where nothing listens.
        /// </summary>
        private static string FreeAddress()
        {
            // Port 0 lets the system pick a free port; stopping the listener leaves nothing
            // listening there.
            var listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            int port = ((IPEndPoint) listener.LocalEndpoint).Port;
            listener.Stop();
            return "http://127.0.0.1:" + port + "/license/";
        }

        /// <summary>
        /// Types the token into the shown window, presses Activate and answers the dialogs.
        /// </summary>
        private static List<string> Activate(string token, string serviceAddress, string requestFile, params string[] buttons)
        {
            return Activate(new ActivationToolForm(), token, serviceAddress, requestFile, buttons);
        }

        private static List<string> Activate(ActivationToolForm form, string token, string serviceAddress, string requestFile, params string[] buttons)
        {
            using (form)
            {
                form.ServiceAddress = serviceAddress;
                form.ChooseRequestFile = () => requestFile;
                // Showing the form is needed because Button.PerformClick does nothing while the
                // button cannot be selected, as on a hidden form.
                form.Show();
                form.Controls.Find("tokenTextBox", false)[0].Text = token;
                // The click runs inside Answer, whose timer answers each modal dialog the click
                // opens while ShowDialog pumps messages.
                return DialogAnswerer.Answer(((Button) form.Controls.Find("activateButton", false)[0]).PerformClick, buttons);
            }
        }

        /// <summary>
        /// Stands in for the built-in key, for which no test has a licence: it passes a document read
        /// as the main program reads the saved file, whitespace kept.
        /// </summary>
        private class WhitespaceKeptCheck : XmlRsaManager
        {
            internal override bool VerifyXmlSignature(XmlDocument doc)
            {
                // Passes only a document loaded with PreserveWhitespace set, so the test fails if
                // SaveLicense parses the licence any other way.
                return doc.PreserveWhitespace;
            }
        }

        /// <summary>
        /// Answers one request at address with status and body.
        /// </summary>
        private static HttpListener Serve(string address, int status, string body)
        {
            var listener = new HttpListener();
            listener.Prefixes.Add(address);
            listener.Start();
            // Answers exactly one request; disposing the returned listener stops it.
            Task.Run(() =>
            {
                HttpListenerContext context = listener.GetContext();
                byte[] bytes = Encoding.UTF8.GetBytes(body);
                context.Response.StatusCode = status;
                context.Response.OutputStream.Write(bytes, 0, bytes.Length);
                context.Response.Close();
            });
            return listener;
        }

        [Fact]
        public void AVerifiedLicenceIsSavedAsTheServiceSentIt()
        {
            // Mixes newlines, spaces and a tab, so any reformatting before saving would change the
            // bytes compared below.
            const string answer = "<?xml version=\"1.0\"?>\n<License>\n    <swid>1</swid>\n\t<edition/>  <Signature xmlns=\"http://www.w3.org/2000/09/xmldsig#\" />\n</License>\n";
            string address = FreeAddress();
            string folder = ActivationToolForm.LicenseFolder;
            // The static folder is swapped for a fresh temporary one and restored in finally;
            // Single then requires exactly one saved file.
            ActivationToolForm.LicenseFolder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName;
            try
            {
                using (Serve(address, 200, answer))
                {
                    Assert.Equal(new[] { Resources.LicenseValidationMessageText },
                        Activate(new ActivationToolForm { RsaManager = new WhitespaceKeptCheck() }, "TOKEN-1", address, null));
                }

                Assert.Equal(Encoding.UTF8.GetBytes(answer), File.ReadAllBytes(Directory.GetFiles(ActivationToolForm.LicenseFolder).Single()));
            }
            finally
            {
                Directory.Delete(ActivationToolForm.LicenseFolder, true);
                ActivationToolForm.LicenseFolder = folder;
            }
        }

        [Fact]
        public void AnEmptyTokenIsRefused()
        {
            // Two spaces trim to an empty token, so only the empty-token message appears and no
            // request is made.
            Assert.Equal(new[] { Resources.ErrorTokenIsEmpty }, Activate("  ", FreeAddress(), null));
        }

        [Fact]
        public void ARefusalOfTheServiceIsShownWithItsCode()
        {
            string address = FreeAddress();
            using (new RefusingLicenseService(address))
            {
                List<string> messages = Activate("TOKEN-1", address, null);

                Assert.Single(messages);
                Assert.Contains(Resources.ErrorTokenIsNotValid, messages[0]);
                // The refusal answers code 2 and subcode 0, so the message must contain "2.0".
                Assert.Contains(RefusingLicenseService.ErrorCode + "." + RefusingLicenseService.ErrorSubCode, messages[0]);
            }
        }

        [Fact]
        public void AnAnswerThatIsNoRefusalIsShownAsPlainLinesWithCode01()
        {
            string address = FreeAddress();
            using (Serve(address, 500, "Internal error"))
            {
                // The non-XML body fails to load, giving code 0.1: the first line carries the
                // WebException message with status 500, and the second line carries the reading
                // error after the divider.
                string[] lines = Activate("TOKEN-1", address, null).Single().Split(new[] { Environment.NewLine }, StringSplitOptions.None);

                Assert.Equal(2, lines.Length);
                Assert.Contains("500", lines[0]);
                // The divider's non-breaking spaces must have become plain spaces, with no entity
                // left.
                Assert.StartsWith("   - ", lines[1]);
                Assert.EndsWith("(" + Resources.ErrorMessageTitle + " 0.1)", lines[1]);
                Assert.DoesNotContain("&", lines[1]);
            }
        }

        [Fact]
        public void WithoutServiceYesSavesTheEncryptedRequestAndNoSavesNone()
        {
            string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".req");
            try
            {
                Assert.Equal(new[] { Resources.ActivationOfflineModeMessageText, Resources.SaveRequestMessageText },
                    Activate("TOKEN-1", FreeAddress(), file, "yesButton"));
                long length = new FileInfo(file).Length;
                // No answer means offline; Yes writes the encrypted request, whose length is a
                // multiple of 128 as XmlRsaManagerTests explains.
                Assert.True(length > 0 && length % 128 == 0, "length " + length);
                File.Delete(file);

                Assert.Equal(new[] { Resources.ActivationOfflineModeMessageText, Resources.RequestNotSavedMessageText },
                    Activate("TOKEN-1", FreeAddress(), file, "noButton"));
                Assert.False(File.Exists(file));
            }
            finally
            {
                File.Delete(file);
            }
        }
    }
}
