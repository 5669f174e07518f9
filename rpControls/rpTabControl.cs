/*
 * Draws each tab of a TabControl itself. The selected tab is filled light steel blue and the
 * others get a brush of the control's BackColor. Each caption is drawn bold and centred near the
 * bottom of its tab, with every "|" turned into a line break. The tab's ImageList picture, if it
 * has one, fills the area above the caption.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace rpControls
{
   public class rpTabControl : System.Windows.Forms.TabControl
   {
       private System.ComponentModel.IContainer components;
       private SolidBrush colSelectedButton;
       /// <summary>
       /// This brush holds BackColor as it was at construction, so a later BackColor change does
       /// not recolour unselected tabs.
       /// </summary>
       private SolidBrush colUnSelectedButton;

       public rpTabControl()
       {
           //This call is required by the Windows.Forms Designer.
           InitializeComponent();

           colSelectedButton = new SolidBrush(Color.LightSteelBlue);
           colUnSelectedButton = new SolidBrush(BackColor); ;

       }

       /// <summary>
       /// Releases the designer container only when disposing is true; base cleanup runs in both
       /// cases.
       /// </summary>
       protected override void Dispose(bool disposing)
       {
           if (disposing)
           {
               if (components != null)
               {
                   components.Dispose();
               }
           }
           base.Dispose(disposing);
       }

       #region Component Designer generated code
       /// <summary>
       /// Required method for Designer support - do not modify 
       /// the contents of this method with the code editor.
       /// </summary>
       [System.Diagnostics.DebuggerStepThrough]
       private void InitializeComponent()
       {
           this.components = new System.ComponentModel.Container();
       }
        #endregion

        protected override void OnDrawItem(DrawItemEventArgs e)
        {
            //e represents the complete drawn control 
            //not the individual tabpage. 
            TabPage atab = this.TabPages[e.Index];
            Graphics g = e.Graphics;
            Graphics tg = this.CreateGraphics();
            string txt;
            decimal OldRes;
            // At 96 DPI, (96+20)/116 = 1, so kludge is 25; at 120 DPI, 140/116 ≈ 1.207 gives 30.
            OldRes = new decimal((g.DpiX + 20) / 116);
            //gets the current dpisetting

            int kludge;
            kludge = Convert.ToInt32(25m * OldRes);

            // InStr is 1-based and returns 0 when the text has no "|", so any match adds room for
            // one more caption line.
            if (Microsoft.VisualBasic.Strings.InStr(this.TabPages[e.Index].Text, "|", CompareMethod.Text) > 0)
            {
                //each line is aprox 15 heigh so we need to add one line to the 25
                kludge = kludge + 15;
            }
            txt = Microsoft.VisualBasic.Strings.Replace(this.TabPages[e.Index].Text, "|", " \r\n") + " ";


            System.Drawing.Rectangle TabRect = this.GetTabRect(e.Index);
            System.Drawing.RectangleF buttonRestBounds = this.GetTabRect(e.Index);


              System.Drawing.RectangleF Bounds = this.GetTabRect(e.Index); 

            System.Drawing.PointF p;
            // Moves the caption box down so its top sits kludge-5 above the tab's bottom; for a
            // 60-high tab with kludge 25, the caption starts 40 below the top.
            p = new PointF(buttonRestBounds.Left, buttonRestBounds.Top + buttonRestBounds.Height - kludge + 5);
            buttonRestBounds.Location = p;
            // Image box is inset 6 on the left and top, 12 narrower, and kludge+6 shorter; with
            // height 60 and kludge 25 it is 29 high.
            Bounds.Height = buttonRestBounds.Height - kludge - 6;
            Bounds.Width = buttonRestBounds.Width - 12;
            p = new PointF(Bounds.Left + 6, Bounds.Top + 6);
            Bounds.Location = p;

            if (e.Index == this.SelectedIndex)
            {
                g.FillRectangle(colSelectedButton, TabRect);
                //get the rectangle of the control not the rect from the DrawItemEvenArgs (e) class
            }
            else
            {
                g.FillRectangle(colUnSelectedButton, TabRect);
            }

            Font captionFont = new Font(e.Font.FontFamily, 10, FontStyle.Bold);
            StringFormat stf = new StringFormat();
            stf.Alignment = StringAlignment.Center;
            g.DrawString(txt, captionFont, new SolidBrush(Color.Black), buttonRestBounds, stf);
            // Checks the range so tabs without a valid image index draw only their caption.
            if (this.ImageList != null && atab.ImageIndex >= 0 && atab.ImageIndex < this.ImageList.Images.Count)
            {
                g.DrawImage(this.ImageList.Images[atab.ImageIndex], Bounds);
            }

            if (atab !=  null)
            {
                atab = null;
            }

            if (g != null)
            {
                g = null;
            }

            tg.Dispose();

            // Lets the base class raise DrawItem after the custom painting.
            base.OnDrawItem(e);

        }

      
   }
}
