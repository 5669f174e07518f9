/*
 * Previews a rower inside an OpenGL-backed control. SetRower stores the native profile and
 * movement model and asks for a repaint. The base class's OnPaint makes the GL context current and
 * calls glDraw, which draws with GDI+ over the control: three jpgs named from the profile's text
 * entries, side by side under the rower's name. A resize recomputes the aspect ratio and reapplies
 * the projection.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using Microsoft.VisualC;
using Rowpro.Realtime.Display3D;
using Rowpro.Realtime.Datasource;
using Rowpro.Realtime.Interop;

namespace Rowpro.Realtime.OpenGL
{
    public partial class ColorStudioControl : OpenGLControl
    {
      
      /// <summary>
      /// Set by SetRower; while it is null, glDraw clears the control and draws nothing else.
      /// </summary>
      unsafe protected PlayerProfile *m_playerProfile;
      unsafe protected Player *m_player;
      unsafe protected MovementModel *m_mm;
      unsafe protected Camera *m_camera;
    
      /// <summary>
      /// Only stored; it takes effect the next time InitView runs, which is on the next resize.
      /// </summary>
      public void SetFieldOfView(double fov)
      {
        m_fieldOfViewY = fov;
      }
      
      protected override void OnSizeChanged(EventArgs e)
      {
        base.OnSizeChanged(e);

        Size size = this.Size;
        
        int width = size.Width;
        int height = size.Height;

        // With a zero height the double division gives infinity (or NaN when the width is also 0),
        // which is then passed to gluPerspective.
        m_aspectRatio = (double) width / (double) height;

        // base.OnSizeChanged has already made this control's context current, so InitView's GL
        // calls go to it.
        InitView();

        // Invalidate then Update repaints at once rather than waiting for the message loop.
        this.Invalidate(false);
        this.Update();
      }

      protected void InitView()
      {


        // Vertical field of view m_fieldOfViewY, near plane 100 and far plane 2000. The modelview
        // matrix is left current for glDraw's glLoadIdentity.
        Rowpro.Realtime.OpenGL.ExportsModule.glMatrixMode( /*GL_PROJECTION*/ 5889);
        Rowpro.Realtime.OpenGL.ExportsModule.glLoadIdentity();
        Rowpro.Realtime.OpenGL.ExportsModule.gluPerspective(m_fieldOfViewY, m_aspectRatio, 100.0, 2000.0 );

        Rowpro.Realtime.OpenGL.ExportsModule.glMatrixMode( /*GL_MODELVIEW*/ 5888);

        Rowpro.Realtime.OpenGL.ExportsModule.glClearColor(0.14f,0.22f,0.36f,0); 
        Rowpro.Realtime.OpenGL.ExportsModule.glEnable( /*GL_DEPTH_TEST*/ 2929);
        Rowpro.Realtime.OpenGL.ExportsModule.glDepthFunc( /*GL_LEQUAL*/ 515);

        Rowpro.Realtime.OpenGL.ExportsModule.glEnable( /*GL_TEXTURE_2D*/ 3553);

        Rowpro.Realtime.OpenGL.ExportsModule.glEnable( /*GL_CULL_FACE*/ 2884);
        // Front faces are the ones culled here.
        Rowpro.Realtime.OpenGL.ExportsModule.glCullFace( /*GL_FRONT*/ 1028);
      }
      
      protected double m_aspectRatio;
      protected double m_fieldOfViewY;

      /// <summary>
      /// Shows the given rower: its profile names the rower, boat and oar textures.
      /// </summary>
      public unsafe void SetRower(RowerDataM rower)
      {
        // Only the pointers are stored; m_player and m_camera are left unchanged.
        m_playerProfile = rower.GetRealObject();
        m_mm = rower.GetMovementModel();
        this.Invalidate();
      }

      /// <summary>
      /// Draws the preview: the rower's, boat's and oar's textures from the media folder, side by
      /// side under the rower's name.
      /// </summary>
      protected override unsafe void glDraw()
      {
        Rowpro.Realtime.OpenGL.ExportsModule.glLoadIdentity();
        using (Graphics g = this.CreateGraphics())
        {
          // The colour matches glClearColor's: 0.14, 0.22 and 0.36 times 255 are about 36, 56 and
          // 92.
          g.Clear(Color.FromArgb(36, 56, 92));
          if (m_playerProfile == null)
          {
            return;
          }
          // The first name is built from profile text 6; the next two are texts 3 and 4. With a
          // width of 300 each gets 100 px, drawn at x = i·100 + 4, 92 wide, from y 24 down to 4 px
          // above the bottom.
          string lane = ProfileText(6);
          string[] textures = new string[] {
            "rower_lane_" + lane, ProfileText(3), ProfileText(4) };
          int width = this.Width / textures.Length;
          for (int i = 0; i < textures.Length; i++)
          {
            string file = System.IO.Path.Combine(System.IO.Path.Combine(System.IO.Path.Combine(
              AppDomain.CurrentDomain.BaseDirectory, "Media"), "hires"), textures[i] + ".jpg");
            // An empty name or a missing file is skipped without a message, leaving that slot
            // blank.
            if (textures[i] != "" && System.IO.File.Exists(file))
            {
              // Loading from a byte copy means the jpg file is not kept open while the image is in
              // use.
              using (var stream = new System.IO.MemoryStream(System.IO.File.ReadAllBytes(file)))
              using (Image image = Image.FromStream(stream))
              {
                g.DrawImage(image, new Rectangle(i * width + 4, 24, width - 8, this.Height - 28));
              }
            }
          }
          using (Brush brush = new SolidBrush(Color.White))
          {
            // The name goes at (4, 4), above the images, which start at y 24.
            g.DrawString(ProfileText(0), this.Font, brush, 4, 4);
          }
        }
      }

      private unsafe string ProfileText(int index)
      {
        // A null native text comes back as "".
        sbyte* text = Module.PlayerProfile_GetText(m_playerProfile, index);
        return text == null ? "" : new string(text);
      }
    }
}
