/*
 * Moves a borderless window while the left button is held on any control whose MouseDown,
 * MouseMove and MouseUp events are wired to these handlers; the three share the drag flag and the
 * press point.
 */
using System.Drawing;
using System.Windows.Forms;

namespace Pridelio.ActivationTool.Common
{
    /// <summary>
    /// A form that the controls wired to these handlers drag, the way CustomMessageBox drags itself.
    /// </summary>
    public class BaseDraggableForm : Form
    {
        private bool _drag;
        private Point _start_point = new Point(0, 0);

        protected void OnMouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left)
            {
                _drag = true;
                _start_point = new Point(e.X, e.Y);
            }
        }

        protected void OnMouseMove(object sender, MouseEventArgs e)
        {
            if (_drag)
            {
                // e is relative to the pressed control, which moves with the form, so shifting by
                // its offset from the press point keeps that point under the cursor. For example,
                // pressed at (50,10), a move to (60,12) shifts the window 10 right and 2 down.
                this.SetBounds(this.Left + e.X - _start_point.X, this.Top + e.Y - _start_point.Y, this.Width, this.Height);
            }
        }

        protected void OnMouseUp(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left)
            {
                _drag = false;
            }
        }
    }
}
