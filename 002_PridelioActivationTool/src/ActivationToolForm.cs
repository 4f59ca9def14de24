/*
 * Turns a typed token into a licence. The Activate click builds an XML request from the product
 * setting and the token, encrypts it, and posts it to ServiceAddress. When the returned licence's
 * signature passes RsaManager's check, the licence is written unchanged to LicenseFolder. An error
 * answer from the service ends as an ErrorCodeException whose code and subcode are shown to the
 * user. A request that gets no answer at all ends as a WebException, which offers to save the
 * encrypted request to the file ChooseRequestFile returns. ServiceAddress, ChooseRequestFile,
 * RsaManager and the static LicenseFolder are fields the tests replace before clicking.
 */
using Pridelio.ActivationTool.Common;
using Pridelio.ActivationTool.Core;
using Pridelio.ActivationTool.Exceptions;
using Pridelio.ActivationTool.Extensions;
using Pridelio.ActivationTool.Properties;
using Pridelio.Shared;
using System;
using System.ComponentModel;
using System.Configuration;
using System.Drawing;
using System.IO;
using System.Net;
using System.Windows.Forms;
using System.Xml;

namespace Pridelio.ActivationTool
{
    /// <summary>
    /// Activation window: sends the token, in an encrypted request document, to the licence service
    /// and keeps the licence it returns only when its signature verifies; when the service cannot be
    /// reached, the request can be saved to a file for offline activation.
    /// </summary>
    public class ActivationToolForm : BaseDraggableForm
    {
        #region construction & destruction

        public ActivationToolForm()
        {
            InitializeComponent();

            // The default asks with a SaveFileDialog; the tests replace it with a function that
            // returns a fixed path, so no dialog opens.
            ChooseRequestFile = AskRequestFileName;

            // Same hover colours as MessageDialog, as SystemColors.Control is the TransparencyKey.
            activateButton.FlatAppearance.MouseDownBackColor = Color.FromArgb(201, 202, 203);
            activateButton.FlatAppearance.MouseOverBackColor = Color.FromArgb(201, 202, 203);
            closeButton.FlatAppearance.MouseDownBackColor = Color.FromArgb(201, 202, 203);
            closeButton.FlatAppearance.MouseOverBackColor = Color.FromArgb(201, 202, 203);

            // The window has no border (FormBorderStyle.None), so pressing and moving on the
            // header image drags it through BaseDraggableForm's handlers.
            picHeader.MouseDown += new MouseEventHandler(OnMouseDown);
            picHeader.MouseMove += new MouseEventHandler(OnMouseMove);
            picHeader.MouseUp += new MouseEventHandler(OnMouseUp);
        }

        #endregion construction & destruction

        #region properties

        /// <summary>
        /// The folder the main program's licence check reads; a verified licence is saved there.
        /// </summary>
        internal static string LicenseFolder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Pridelio", "Licenses");

        internal string ServiceAddress = ConfigurationManager.AppSettings["LicenseServiceAddress"];

        /// <summary>
        /// Returns the file an offline request is saved to, or null when the user cancels.
        /// </summary>
        internal Func<string> ChooseRequestFile;

        /// <summary>
        /// Checks a licence's signature with the built-in key.
        /// </summary>
        internal XmlRsaManager RsaManager = new XmlRsaManager();

        /// <summary>
        /// Goes into the request's Product element and names the saved licence file; when the
        /// setting is absent, Product is empty and the file is named ".xml".
        /// </summary>
        private readonly string _productGuid = ConfigurationManager.AppSettings["CompanyName.Tapi"];

        #endregion properties

        #region event handlers

        private void activateButton_Click(object sender, EventArgs e)
        {
            // Surrounding spaces are trimmed, so a token of only spaces counts as empty and
            // nothing is sent.
            string token = tokenTextBox.Text.Trim();
            if (token.Length == 0)
            {
                ShowInfo(Resources.ErrorTokenIsEmpty);
                return;
            }

            // Built before the try, so the same encrypted bytes can be saved for offline
            // activation when posting fails.
            byte[] request = BuildRequest(token);
            try
            {
                // An error status from the service arrives as ErrorCodeException. Failing to reach
                // the service at all arrives as WebException, thrown while writing the request or
                // by GetResponse when no response came back.
                SaveLicense(SendRequest(request));
            }
            catch (ErrorCodeException ex)
            {
                LoggerHelper.LogError(ex.Message, ex);
                // Starts from the generic invalid-token text. A refusal keeps it, while code 0,
                // subcode 1 replaces it with the exception's messages joined outermost first, as
                // ExceptionExtensionsTests checks.
                var validationResult = new ValidationResult { ErrorMessage = Resources.ErrorTokenIsNotValid };
                ExceptionExtensions.InitValidationResultFromException(validationResult, ex);
                // The detailed message's divider is HTML; the box is a plain Label, so it shows as lines.
                string message = validationResult.ErrorMessage.Replace("<br/>", Environment.NewLine).Replace("&nbsp;", " ");
                // A refusal with code 2 and subcode 0 ends the text with the title, then "2.0)".
                ShowInfo(string.Format("{0} ({1} {2}.{3})", message, Resources.ErrorMessageTitle, validationResult.ErrorCode, validationResult.ErrorSubCode));
            }
            catch (WebException ex)
            {
                // No answer at all: the service cannot be reached, so offer offline activation.
                LoggerHelper.LogError(ex.Message, ex);
                // Yes saves the request and No only reports that nothing was saved. The cancel
                // button is not shown, so the third callback is null, and closing the dialog
                // counts as No, as MessageDialogTests checks.
                MessageDialog.ShowMessage(this, Resources.ActivationOfflineModeMessageText, false,
                    result => SaveRequest(request),
                    result => ShowInfo(Resources.RequestNotSavedMessageText),
                    null);
            }
        }

        private void closeButton_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        #endregion event handlers

        #region helper methods

        /// <summary>
        /// The document is ActivationRequest holding Product and Token. It is encrypted with a new
        /// XmlRsaManager rather than RsaManager, so replacing RsaManager changes only licence
        /// verification. The encrypted length is a whole number of 128-byte blocks, which the
        /// offline test checks.
        /// </summary>
        private byte[] BuildRequest(string token)
        {
            var doc = new XmlDocument();
            XmlNode root = doc.AppendChild(doc.CreateElement("ActivationRequest"));
            root.AppendChild(doc.CreateElement("Product")).InnerText = _productGuid ?? string.Empty;
            root.AppendChild(doc.CreateElement("Token")).InnerText = token;

            using (var ms = new MemoryStream())
            {
                new XmlRsaManager().Encrypt(doc, ms);
                return ms.ToArray();
            }
        }

        /// <summary>
        /// Posts the request and returns the licence text; a refusal becomes an ErrorCodeException
        /// with the service's code, an answer that is no refusal one with code 0, subcode 1.
        /// </summary>
        private string SendRequest(byte[] request)
        {
            var webRequest = (HttpWebRequest) WebRequest.Create(ServiceAddress);
            webRequest.Method = "POST";
            webRequest.ContentType = "application/octet-stream";
            webRequest.ContentLength = request.Length;
            using (Stream stream = webRequest.GetRequestStream())
            {
                stream.Write(request, 0, request.Length);
            }

            // Only the response is inside this try: a WebException from GetRequestStream, when
            // nothing listens, passes straight to the caller, which treats it as offline.
            try
            {
                using (WebResponse response = webRequest.GetResponse())
                using (var reader = new StreamReader(response.GetResponseStream()))
                {
                    return reader.ReadToEnd();
                }
            }
            catch (WebException ex) when (ex.Response != null)
            {
                try
                {
                    // A WebException that carries a Response means the service answered with an
                    // error status; its body is read as an Error element with Code and SubCode
                    // attributes and the message as text.
                    var error = new XmlDocument();
                    using (WebResponse response = ex.Response)
                    {
                        error.Load(response.GetResponseStream());
                    }

                    XmlElement root = error.DocumentElement;
                    // A missing attribute gives an empty string, which int.Parse rejects, so that
                    // case falls to the catch below.
                    throw new ErrorCodeException(int.Parse(root.GetAttribute("Code")), int.Parse(root.GetAttribute("SubCode")), root.InnerText, ex);
                }
                catch (Exception readError) when (!(readError is ErrorCodeException))
                {
                    // The filter keeps the ErrorCodeException thrown above from being wrapped
                    // again. Any other reading failure, such as a 500 answer of plain text,
                    // becomes code 0.1. The WebException's message becomes the outer text and the
                    // reading error the inner one.
                    throw new ErrorCodeException(0, 1, ex.Message, readError);
                }
            }
        }

        private void SaveLicense(string licenseText)
        {
            // Read as the main program reads the saved file, whitespace kept, so that what is verified
            // here is what it verifies.
            var license = new XmlDocument { PreserveWhitespace = true };
            try
            {
                license.LoadXml(licenseText);
            }
            catch (XmlException ex)
            {
                LoggerHelper.LogError(ex.Message, ex);
            }

            // Only a licence whose signature check passes is written; a failed check shows the
            // generic invalid-token message.
            if (!RsaManager.VerifyXmlSignature(license))
            {
                ShowInfo(Resources.ErrorTokenIsNotValid);
                return;
            }

            try
            {
                Directory.CreateDirectory(LicenseFolder);
                // Writes the text as received, not the parsed document, so the file is byte for
                // byte what the service sent. An existing file for the same product is
                // overwritten.
                File.WriteAllText(Path.Combine(LicenseFolder, _productGuid + ".xml"), licenseText);
            }
            catch (Exception ex)
            {
                LoggerHelper.LogError(ex.Message, ex);
                ShowInfo(Resources.ErrorSaveLicense);
                return;
            }

            ShowInfo(Resources.LicenseValidationMessageText);
        }

        private void SaveRequest(byte[] request)
        {
            // Null means the user cancelled the save dialog.
            string fileName = ChooseRequestFile();
            if (fileName == null)
            {
                ShowInfo(Resources.RequestNotSavedMessageText);
                return;
            }

            try
            {
                File.WriteAllBytes(fileName, request);
            }
            catch (Exception ex)
            {
                LoggerHelper.LogError(ex.Message, ex);
                ShowInfo(Resources.ErrorSaveRequest);
                return;
            }

            ShowInfo(Resources.SaveRequestMessageText);
        }

        private string AskRequestFileName()
        {
            using (var dialog = new SaveFileDialog())
            {
                dialog.FileName = "ActivationRequest.req";
                // Offers the default name; Cancel returns null, which SaveRequest reports as not
                // saved.
                return dialog.ShowDialog(this) == DialogResult.OK ? dialog.FileName : null;
            }
        }

        private void ShowInfo(string message)
        {
            using (var box = new CustomMessageBox(message))
            {
                // Modal, so the call blocks until the box is closed and messages appear one after
                // another.
                box.ShowDialog(this);
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// TransparencyKey makes every SystemColors.Control pixel see-through. That is why
        /// backgrounds use the grey 201,202,203 and why the buttons' flat borders, drawn in
        /// SystemColors.Control, vanish. AcceptButton lets Enter in the token box trigger Activate.
        /// </summary>
        private void InitializeComponent()
        {
            this.activateButton = new Button();
            this.closeButton = new Button();
            this.tokenTextBox = new TextBox();
            this.messageLabel = new Label();
            this.headerLabel = new Label();
            this.picHeader = new PictureBox();
            this.picFooter = new PictureBox();
            this.pictureBox1 = new PictureBox();
            ((ISupportInitialize) this.picHeader).BeginInit();
            ((ISupportInitialize) this.picFooter).BeginInit();
            ((ISupportInitialize) this.pictureBox1).BeginInit();
            base.SuspendLayout();
            this.activateButton.BackColor = Color.FromArgb(201, 202, 203);
            this.activateButton.BackgroundImage = Resources.button_background_small;
            this.activateButton.FlatAppearance.BorderColor = SystemColors.Control;
            this.activateButton.FlatAppearance.BorderSize = 0;
            this.activateButton.FlatStyle = FlatStyle.Flat;
            this.activateButton.Location = new Point(230, 150);
            this.activateButton.Name = "activateButton";
            this.activateButton.Size = new Size(85, 26);
            this.activateButton.Text = Resources.ActivateBtnTitle;
            this.activateButton.UseVisualStyleBackColor = false;
            this.activateButton.Click += new EventHandler(this.activateButton_Click);
            this.closeButton.BackColor = Color.FromArgb(201, 202, 203);
            this.closeButton.BackgroundImage = Resources.button_background_small;
            this.closeButton.FlatAppearance.BorderColor = SystemColors.Control;
            this.closeButton.FlatAppearance.BorderSize = 0;
            this.closeButton.FlatStyle = FlatStyle.Flat;
            this.closeButton.Location = new Point(321, 150);
            this.closeButton.Name = "closeButton";
            this.closeButton.Size = new Size(85, 26);
            this.closeButton.Text = Resources.CloseBtnTitle;
            this.closeButton.UseVisualStyleBackColor = false;
            this.closeButton.Click += new EventHandler(this.closeButton_Click);
            this.tokenTextBox.Location = new Point(14, 70);
            this.tokenTextBox.Name = "tokenTextBox";
            this.tokenTextBox.Size = new Size(392, 20);
            this.messageLabel.AutoSize = true;
            this.messageLabel.BackColor = Color.FromArgb(201, 202, 203);
            this.messageLabel.Location = new Point(14, 44);
            this.messageLabel.Name = "messageLabel";
            this.messageLabel.Text = Resources.InputTokenMessageText;
            this.headerLabel.AutoSize = true;
            this.headerLabel.BackColor = Color.FromArgb(224, 225, 221);
            this.headerLabel.ForeColor = Color.Red;
            this.headerLabel.Location = new Point(10, 8);
            this.headerLabel.Name = "headerLabel";
            this.headerLabel.Text = Resources.ActivationHeaderText;
            this.picHeader.BackColor = Color.Transparent;
            this.picHeader.BackgroundImage = Resources.header;
            this.picHeader.Location = new Point(0, 0);
            this.picHeader.Name = "picHeader";
            this.picHeader.Size = new Size(420, 30);
            this.picHeader.TabStop = false;
            this.picFooter.BackColor = Color.Transparent;
            this.picFooter.BackgroundImage = Resources.footer;
            this.picFooter.Location = new Point(0, 190);
            this.picFooter.Name = "picFooter";
            this.picFooter.Size = new Size(420, 30);
            this.picFooter.TabStop = false;
            this.pictureBox1.BackColor = Color.FromArgb(201, 202, 203);
            this.pictureBox1.Location = new Point(0, 30);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new Size(420, 160);
            this.pictureBox1.TabStop = false;
            this.AcceptButton = this.activateButton;
            this.AutoScaleMode = AutoScaleMode.None;
            this.ClientSize = new Size(420, 220);
            base.Controls.Add(this.activateButton);
            base.Controls.Add(this.closeButton);
            base.Controls.Add(this.tokenTextBox);
            base.Controls.Add(this.messageLabel);
            base.Controls.Add(this.headerLabel);
            base.Controls.Add(this.picHeader);
            base.Controls.Add(this.picFooter);
            base.Controls.Add(this.pictureBox1);
            base.DoubleBuffered = true;
            this.FormBorderStyle = FormBorderStyle.None;
            this.Name = "ActivationToolForm";
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Text = Resources.FormTitle;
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
        private Button activateButton;
        private Button closeButton;
        private TextBox tokenTextBox;
        private Label messageLabel;
        private Label headerLabel;
        private PictureBox picHeader;
        private PictureBox picFooter;
        private PictureBox pictureBox1;

        #endregion private fields
    }
}
