/*
 * Checks that MessageDialog.ShowMessage calls the callback of the button pressed.
 */
using Pridelio.ActivationTool;
using System.Windows.Forms;
using Xunit;

namespace PridelioActivationTool.Tests
{
    public class MessageDialogTests
    {
        private static string Ask(bool showCancel, string button)
        {
            string called = null;
            DialogAnswerer.Answer(() => MessageDialog.ShowMessage(null, "question", showCancel,
                r => called = "yes", r => called = "no", r => called = "cancel"), button);
            return called;
        }

        [Fact]
        public void ShowMessageCallsTheCallbackOfTheAnswerAndAClosedDialogWithoutCancelCountsAsNo()
        {
            Assert.Equal("yes", Ask(false, "yesButton"));
            Assert.Equal("cancel", Ask(true, "cancelButton"));
            // With no button named, DialogAnswerer closes the dialog, which counts as No.
            Assert.Equal("no", Ask(false, null));
        }
    }
}
