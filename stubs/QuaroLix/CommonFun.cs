// Stand-in for QuaroLix.Clients.CommonForms.CommonFun, the client's message helper that cannot be
// had: a tip that slides up in the corner of the screen and closes by itself.
using System.Drawing;
using System.Windows.Forms;

namespace QuaroLix.Clients.CommonForms
{
    public static class CommonFun
    {
        /// <summary>
        /// Shows the tip without waiting: it rises from the bottom right corner, stays three
        /// seconds and closes.
        /// </summary>
        public static void ShowTipInforWithMoveForm(string tip)
        {
            Form form = new Form { Text = "提示", FormBorderStyle = FormBorderStyle.FixedToolWindow, ShowInTaskbar = false, TopMost = true, StartPosition = FormStartPosition.Manual, ClientSize = new Size(240, 80) };
            form.Controls.Add(new Label { Text = tip, Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter });
            Rectangle area = Screen.PrimaryScreen.WorkingArea;
            form.Location = new Point(area.Right - form.Width, area.Bottom);
            Timer timer = new Timer { Interval = 15 };
            int shown = 0;
            timer.Tick += delegate
            {
                if (form.Top > area.Bottom - form.Height) form.Top -= 5;
                else if (++shown > 200) form.Close();
            };
            form.FormClosed += delegate { timer.Dispose(); };
            form.Show();
            timer.Start();
        }
    }
}
