// Stand-in for InRow.InRowControl, the native engine's 3D display control that frmMain docks
// into pnlInRow. It shows the engine's state as text (the session, its status and clock, and
// each lane: who rows it, distance, pace, rate and heart rate), redrawn from a timer (the engine works
// and delivers its events on its own), and passes F1 to the display's help button.
using System;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Threading;
using System.Windows.Forms;
using Rowpro.Realtime.Interop;

namespace InRow
{
    public class InRowControl : UserControl
    {
        const string Engine = "rowprort";
        [DllImport(Engine)] static extern IntPtr Display_Describe();
        [DllImport(Engine)] static extern void Mediator_SetWindow(IntPtr mediator, IntPtr window);
        [DllImport(Engine)] static extern void Mediator_PressButton(IntPtr mediator, uint button);
        [DllImport(Engine)] static extern IntPtr GetDisplayMediator();

        static InRowControl current;
        readonly System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer();

        public InRowControl()
        {
            BackColor = Color.FromArgb(36, 56, 92);
            ForeColor = Color.White;
            Font = new Font(FontFamily.GenericMonospace, 10f);
            DoubleBuffered = true;
            timer.Interval = 100;
            timer.Tick += (s, e) => Tick();
        }

        /// <summary>Sets the display up in this control; the engine starts working.</summary>
        public void Init()
        {
            current = this;
            Mediator_SetWindow(GetDisplayMediator(), Handle);
            timer.Start();
        }

        /// <summary>Shows the display; the mediator reports its setup finished.</summary>
        public new void Show()
        {
            base.Show();
            DisplayMediatorM.Instance().Show(null);
        }

        /// <summary>Runs the display until the window that holds it has closed.</summary>
        public static void Run()
        {
            Form form = current == null ? null : current.FindForm();
            if (form == null) return;
            bool closed = false;
            form.FormClosed += (s, e) => closed = true;
            // Run is called from the window's Load handler, and Mono maps a window only once Load
            // has returned: shown again, it appears while the display runs.
            form.Visible = false;
            form.Visible = true;
            while (!closed && !form.IsDisposed)
            {
                Application.DoEvents();
                Thread.Sleep(10);
            }
        }

        public string GetErrorMessage() { return DisplayMediatorM.Instance().GetErrorMessage(); }

        public string GetErrorFileAndLine() { return DisplayMediatorM.Instance().GetErrorFileAndLine(); }

        void Tick()
        {
            Invalidate();
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (e.KeyCode == Keys.F1) Mediator_PressButton(GetDisplayMediator(), (uint)DisplayMediatorM.ButtonCode.HELP);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            using (Brush brush = new SolidBrush(ForeColor))
                e.Graphics.DrawString(Marshal.PtrToStringAnsi(Display_Describe()), Font, brush, 12, 12);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) timer.Dispose();
            base.Dispose(disposing);
        }
    }
}
