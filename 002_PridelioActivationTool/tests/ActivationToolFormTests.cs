using Pridelio.ActivationTool;
using Pridelio.ActivationTool.Properties;
using Pridelio.LicenseService;
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Windows.Forms;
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
            using (var form = new ActivationToolForm())
            {
                form.ServiceAddress = serviceAddress;
                form.ChooseRequestFile = () => requestFile;
                form.Show();
                form.Controls.Find("tokenTextBox", false)[0].Text = token;
                return DialogAnswerer.Answer(((Button) form.Controls.Find("activateButton", false)[0]).PerformClick, buttons);
            }
        }

        [Fact]
        public void AnEmptyTokenIsRefused()
        {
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
                Assert.Contains(RefusingLicenseService.ErrorCode + "." + RefusingLicenseService.ErrorSubCode, messages[0]);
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
