/*
 * Shows a borderless, custom-drawn message window with one button that closes it, growing its
 * height to fit the message text. The form, the header picture and both labels share one set of
 * mouse handlers, so pressing the left button on any of them and moving drags the whole window.
 */
using Pridelio.ActivationTool.Properties;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Pridelio.ActivationTool
{
    using System;

    public class CustomMessageBox : Form
    {
        /// <summary>
        /// Set by a left-button press and cleared by its release; while set, each mouse move shifts
        /// the form.
        /// </summary>
        private bool _drag;
        /// <summary>
        /// Cursor position within the pressed control at the moment of the press; moves are
        /// measured against it.
        /// </summary>
        private Point _start_point = new Point(0, 0);

        public CustomMessageBox(string message)
        {
            InitializeComponent();
            label1.Text = message;
            // A message taller than the label, once wrapped to its width, grows the box downwards.
            int extra = Math.Max(0, label1.GetPreferredSize(new Size(label1.Width, 0)).Height - label1.Height);
            label1.Height += extra;
            pictureBox1.Height += extra;
            button1.Top += extra;
            picFooter.Top += extra;
            this.Height += extra;
            // InitializeComponent sets the hover and pressed colours to SystemColors.Control,
            // which is also the form's TransparencyKey, so the button would go see-through under
            // the mouse; the button's own grey replaces them.
            button1.FlatAppearance.MouseDownBackColor = Color.FromArgb(201, 202, 203);
            button1.FlatAppearance.MouseOverBackColor = Color.FromArgb(201, 202, 203);
            picHeader.MouseDown += new MouseEventHandler(this.mouse_down);
            picHeader.MouseMove += new MouseEventHandler(this.mouse_move);
            picHeader.MouseUp += new MouseEventHandler(this.mouse_up);
        }

        private void button1_Click_1(object sender, EventArgs e)
        {
            this.Close();
        }

        private void mouse_down(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left)
            {
                _drag = true;
                _start_point = new Point(e.X, e.Y);
            }
        }

        private void mouse_move(object sender, MouseEventArgs e)
        {
            if (_drag)
            {
                // Example: pressed at (10, 5) and moved to (14, 8), the form shifts 4 right and 3
                // down.
                this.SetBounds(this.Left + e.X - _start_point.X, this.Top + e.Y - _start_point.Y, this.Width, this.Height);
            }
        }

        private void mouse_up(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left)
            {
                _drag = false;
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

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(CustomMessageBox));
            this.label2 = new Label();
            this.button1 = new Button();
            this.label1 = new Label();
            this.picHeader = new PictureBox();
            this.picFooter = new PictureBox();
            this.pictureBox1 = new PictureBox();
            ((ISupportInitialize) this.picHeader).BeginInit();
            ((ISupportInitialize) this.picFooter).BeginInit();
            ((ISupportInitialize) this.pictureBox1).BeginInit();
            base.SuspendLayout();
            resources.ApplyResources(this.label2, "label2");
            this.label2.BackColor = Color.FromArgb(224, 225, 221);
            this.label2.ForeColor = Color.Red;
            this.label2.Name = "label2";
            this.label2.MouseDown += new MouseEventHandler(this.mouse_down);
            this.label2.MouseMove += new MouseEventHandler(this.mouse_move);
            this.label2.MouseUp += new MouseEventHandler(this.mouse_up);
            resources.ApplyResources(this.button1, "button1");
            this.button1.BackColor = Color.FromArgb(201, 202, 203);
            this.button1.BackgroundImage = Resources.button_background_small;
            this.button1.FlatAppearance.BorderColor = SystemColors.Control;
            this.button1.FlatAppearance.BorderSize = 0;
            this.button1.FlatAppearance.MouseDownBackColor = SystemColors.Control;
            this.button1.FlatAppearance.MouseOverBackColor = SystemColors.Control;
            this.button1.Name = "button1";
            this.button1.TabStop = false;
            this.button1.UseVisualStyleBackColor = false;
            this.button1.Click += new EventHandler(this.button1_Click_1);
            resources.ApplyResources(this.label1, "label1");
            this.label1.BackColor = Color.FromArgb(201, 202, 203);
            this.label1.MaximumSize = new Size(272, 0);
            this.label1.Name = "label1";
            this.label1.MouseDown += new MouseEventHandler(this.mouse_down);
            this.label1.MouseMove += new MouseEventHandler(this.mouse_move);
            this.label1.MouseUp += new MouseEventHandler(this.mouse_up);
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
            base.Controls.Add(this.label1);
            base.Controls.Add(this.button1);
            base.Controls.Add(this.label2);
            base.Controls.Add(this.picHeader);
            base.Controls.Add(this.picFooter);
            base.Controls.Add(this.pictureBox1);
            base.DoubleBuffered = true;
            this.FormBorderStyle = FormBorderStyle.None;
            this.Name = "CustomMessageBox";
            this.TransparencyKey = SystemColors.Control;
            base.MouseDown += new MouseEventHandler(this.mouse_down);
            base.MouseMove += new MouseEventHandler(this.mouse_move);
            base.MouseUp += new MouseEventHandler(this.mouse_up);
            ((ISupportInitialize) this.picHeader).EndInit();
            ((ISupportInitialize) this.picFooter).EndInit();
            ((ISupportInitialize) this.pictureBox1).EndInit();
            base.ResumeLayout(false);
            base.PerformLayout();
        }

        private IContainer components;
        private Label label2;
        private Button button1;
        private Label label1;
        private PictureBox picHeader;
        private PictureBox picFooter;
        private PictureBox pictureBox1;
    }
}
