using Pridelio.ActivationTool;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Xunit;

// The dialogs are modal forms on the test thread; tests must not show them side by side.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace PridelioActivationTool.Tests
{
    /// <summary>
    /// Runs an action while a timer answers each CustomMessageBox (OK) and MessageDialog (the next
    /// named button, or closing it when none is left) it opens, and returns their messages.
    /// </summary>
    internal static class DialogAnswerer
    {
        internal static List<string> Answer(Action act, params string[] buttons)
        {
            var messages = new List<string>();
            var answers = new Queue<string>(buttons);
            var answered = new HashSet<Form>();
            using (var timer = new Timer { Interval = 100 })
            {
                timer.Tick += (sender, e) =>
                {
                    Form dialog = Application.OpenForms.Cast<Form>().FirstOrDefault(f => (f is CustomMessageBox || f is MessageDialog) && f.Visible && !answered.Contains(f));
                    if (dialog == null)
                    {
                        return;
                    }

                    answered.Add(dialog);
                    messages.Add(dialog.Controls.Find("label1", false)[0].Text);
                    string button = dialog is CustomMessageBox ? "button1" : answers.Count > 0 ? answers.Dequeue() : null;
                    if (button == null)
                    {
                        dialog.Close();
                    }
                    else
                    {
                        ((Button) dialog.Controls.Find(button, false)[0]).PerformClick();
                    }
                };
                timer.Start();
                act();
            }

            return messages;
        }
    }
}
