/*
 * Modal yes/no/cancel question box with a borderless, custom-drawn look, used through the static
 * ShowMessage. ShowMessage builds a dialog, shows it centered on its owner, and after it closes
 * calls whichever callback matches the result, passing the DialogResult as the argument. The
 * buttons close the dialog purely through their DialogResult properties, so no click handlers are
 * needed.
 */
using Pridelio.ActivationTool.Common;
using Pridelio.ActivationTool.Properties;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Pridelio.ActivationTool
{
    public class MessageDialog : BaseDraggableForm
    {
        #region construction & destruction

        public MessageDialog()
        {
            InitializeComponent();

            // InitializeComponent sets the hover and pressed colours to SystemColors.Control, the
            // form's TransparencyKey; replacing them with the button grey keeps the buttons from
            // going see-through under the mouse.
            yesButton.FlatAppearance.MouseDownBackColor = Color.FromArgb(201, 202, 203);
            yesButton.FlatAppearance.MouseOverBackColor = Color.FromArgb(201, 202, 203);
            noButton.FlatAppearance.MouseDownBackColor = Color.FromArgb(201, 202, 203);
            noButton.FlatAppearance.MouseOverBackColor = Color.FromArgb(201, 202, 203);
            cancelButton.FlatAppearance.MouseDownBackColor = Color.FromArgb(201, 202, 203);
            cancelButton.FlatAppearance.MouseOverBackColor = Color.FromArgb(201, 202, 203);

            // Routes the header picture's mouse events to the form's OnMouseDown, OnMouseMove and
            // OnMouseUp handlers, since presses on the header would otherwise reach only the
            // picture.
            picHeader.MouseDown += new MouseEventHandler(OnMouseDown);
            picHeader.MouseMove += new MouseEventHandler(OnMouseMove);
            picHeader.MouseUp += new MouseEventHandler(OnMouseUp);
        }

        #endregion construction & destruction

        #region public functions

        public static void ShowMessage(Form owner, string message, bool showCancel, Action<object> yesCallBack, Action<object> noCallBack, Action<object> cancelCallBack)
        {

            // The using block disposes the dialog after the callbacks run, so each call shows a
            // fresh instance.
            using (var dialog = new MessageDialog())
            {
                dialog.Owner = owner;
                dialog.cancelButton.Visible = showCancel;
                dialog.StartPosition = FormStartPosition.CenterParent;
                dialog.errorTextLabel.Text = message;
                DialogResult result = dialog.ShowDialog();

                switch (result)
                {
                    case DialogResult.Yes:
                        if (yesCallBack != null)
                        {
                            yesCallBack(result);
                        }
                        break;

                    case DialogResult.No:
                        if (noCallBack != null)
                        {
                            noCallBack(result);
                        }
                        break;

                    // Covers Cancel and any other result, such as closing the window some other
                    // way. With no Cancel button shown, that outcome counts as No and goes to
                    // noCallBack.
                    default:
                        if (showCancel)
                        {
                            if (cancelCallBack != null)
                            {
                                cancelCallBack(result);
                            }
                        }
                        else if (noCallBack != null)
                        {
                            noCallBack(result);
                        }
                        break;
                }
            }
        }

        #endregion public functions

        #region helper methods

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(MessageDialog));
            this.cancelButton = new Button();
            this.noButton = new Button();
            this.errorTextLabel = new Label();
            this.yesButton = new Button();
            this.label2 = new Label();
            this.picHeader = new PictureBox();
            this.picFooter = new PictureBox();
            this.pictureBox1 = new PictureBox();
            ((ISupportInitialize) this.picHeader).BeginInit();
            ((ISupportInitialize) this.picFooter).BeginInit();
            ((ISupportInitialize) this.pictureBox1).BeginInit();
            base.SuspendLayout();
            resources.ApplyResources(this.cancelButton, "cancelButton");
            this.cancelButton.BackColor = Color.FromArgb(201, 202, 203);
            this.cancelButton.BackgroundImage = Resources.button_background_small;
            this.cancelButton.DialogResult = DialogResult.Cancel;
            this.cancelButton.FlatAppearance.BorderColor = SystemColors.Control;
            this.cancelButton.FlatAppearance.BorderSize = 0;
            this.cancelButton.FlatAppearance.MouseDownBackColor = SystemColors.Control;
            this.cancelButton.FlatAppearance.MouseOverBackColor = SystemColors.Control;
            this.cancelButton.Name = "cancelButton";
            this.cancelButton.TabStop = false;
            this.cancelButton.UseVisualStyleBackColor = false;
            resources.ApplyResources(this.noButton, "noButton");
            this.noButton.BackColor = Color.FromArgb(201, 202, 203);
            this.noButton.BackgroundImage = Resources.button_background_small;
            this.noButton.DialogResult = DialogResult.No;
            this.noButton.FlatAppearance.BorderColor = SystemColors.Control;
            this.noButton.FlatAppearance.BorderSize = 0;
            this.noButton.FlatAppearance.MouseDownBackColor = SystemColors.Control;
            this.noButton.FlatAppearance.MouseOverBackColor = SystemColors.Control;
            this.noButton.Name = "noButton";
            this.noButton.TabStop = false;
            this.noButton.UseVisualStyleBackColor = false;
            resources.ApplyResources(this.errorTextLabel, "label1");
            this.errorTextLabel.BackColor = Color.FromArgb(201, 202, 203);
            this.errorTextLabel.MaximumSize = new Size(380, 0);
            this.errorTextLabel.Name = "label1";
            resources.ApplyResources(this.yesButton, "yesButton");
            this.yesButton.BackColor = Color.FromArgb(201, 202, 203);
            this.yesButton.BackgroundImage = Resources.button_background_small;
            this.yesButton.DialogResult = DialogResult.Yes;
            this.yesButton.FlatAppearance.BorderColor = SystemColors.Control;
            this.yesButton.FlatAppearance.BorderSize = 0;
            this.yesButton.FlatAppearance.MouseDownBackColor = SystemColors.Control;
            this.yesButton.FlatAppearance.MouseOverBackColor = SystemColors.Control;
            this.yesButton.Name = "yesButton";
            this.yesButton.TabStop = false;
            this.yesButton.UseVisualStyleBackColor = false;
            resources.ApplyResources(this.label2, "label2");
            this.label2.BackColor = Color.FromArgb(224, 225, 221);
            this.label2.ForeColor = Color.Red;
            this.label2.Name = "label2";
            resources.ApplyResources(this.picHeader, "picHeader");
            this.picHeader.BackColor = Color.Transparent;
            this.picHeader.BackgroundImage = Resources.header;
            this.picHeader.Name = "picHeader";
            this.picHeader.TabStop = false;
            resources.ApplyResources(this.picFooter, "picFooter");
            this.picFooter.BackColor = Color.Transparent;
            this.picFooter.BackgroundImage = Resources.footer;
            this.picFooter.Name = "picFooter";
            this.picFooter.TabStop = false;
            resources.ApplyResources(this.pictureBox1, "pictureBox1");
            this.pictureBox1.BackColor = Color.FromArgb(201, 202, 203);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.TabStop = false;
            this.AutoScaleMode = AutoScaleMode.None;
            resources.ApplyResources(this, "$this");
            base.Controls.Add(this.cancelButton);
            base.Controls.Add(this.noButton);
            base.Controls.Add(this.errorTextLabel);
            base.Controls.Add(this.yesButton);
            base.Controls.Add(this.label2);
            base.Controls.Add(this.picHeader);
            base.Controls.Add(this.picFooter);
            base.Controls.Add(this.pictureBox1);
            base.DoubleBuffered = true;
            this.FormBorderStyle = FormBorderStyle.None;
            this.Name = "MessageDialog";
            this.TransparencyKey = SystemColors.Control;
            ((ISupportInitialize) this.picHeader).EndInit();
            ((ISupportInitialize) this.picFooter).EndInit();
            ((ISupportInitialize) this.pictureBox1).EndInit();
            base.ResumeLayout(false);
            base.PerformLayout();
        }

        #endregion helper methods

        #region private fields

        private IContainer components;
        private Button cancelButton;
        private Button noButton;
        private Label errorTextLabel;
        private Button yesButton;
        private Label label2;
        private PictureBox picHeader;
        private PictureBox picFooter;
        private PictureBox pictureBox1;

        #endregion private fields
    }
}
