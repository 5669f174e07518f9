using System;
using System.Windows.Forms;
using System.Drawing;
using Microsoft.VisualC;
using Rowpro.Realtime.Display3D;
using Rowpro.Realtime.Datasource;

namespace Rowpro.Realtime.OpenGL
{
    public partial class ColorStudioControl : OpenGLControl
    {
      
      unsafe protected PlayerProfile *m_playerProfile;
      unsafe protected Player *m_player;
      unsafe protected MovementModel *m_mm;
      unsafe protected Camera *m_camera;
    
      /// <summary>
      /// Only stored here. It takes effect the next time InitView runs, which happens on resize.
      /// </summary>
      public void SetFieldOfView(double fov)
      {
        m_fieldOfViewY = fov;
      }
      
      protected override void OnSizeChanged(EventArgs e)
      {
        // The base call grabs the context and sets the viewport first, so the matrix setup below
        // applies to this control's context.
        base.OnSizeChanged(e);

        Size size = this.Size;
        
        int width = size.Width;
        int height = size.Height;

        // For example, 800 by 600 gives 1.333. A zero height yields infinity or NaN rather than an
        // exception.
        m_aspectRatio = (double) width / (double) height;

        InitView();

        this.Invalidate(false);
        // Update paints immediately instead of waiting for the queued paint message.
        this.Update();
      }

      protected void InitView()
      {


        Rowpro.Realtime.OpenGL.ExportsModule.glMatrixMode( /*GL_PROJECTION*/ 5889);
        Rowpro.Realtime.OpenGL.ExportsModule.glLoadIdentity();
        // The near plane is at 100 and the far plane at 2000; geometry outside that depth range is
        // clipped.
        Rowpro.Realtime.OpenGL.ExportsModule.gluPerspective(m_fieldOfViewY, m_aspectRatio, 100.0, 2000.0 );

        Rowpro.Realtime.OpenGL.ExportsModule.glMatrixMode( /*GL_MODELVIEW*/ 5888);

        Rowpro.Realtime.OpenGL.ExportsModule.glClearColor(0.14f,0.22f,0.36f,0); 
        Rowpro.Realtime.OpenGL.ExportsModule.glEnable( /*GL_DEPTH_TEST*/ 2929);
        Rowpro.Realtime.OpenGL.ExportsModule.glDepthFunc( /*GL_LEQUAL*/ 515);

        Rowpro.Realtime.OpenGL.ExportsModule.glEnable( /*GL_TEXTURE_2D*/ 3553);

        Rowpro.Realtime.OpenGL.ExportsModule.glEnable( /*GL_CULL_FACE*/ 2884);
        // Front-facing polygons are culled, so only back faces are drawn.
        Rowpro.Realtime.OpenGL.ExportsModule.glCullFace( /*GL_FRONT*/ 1028);
      }
      
      protected double m_aspectRatio;
      protected double m_fieldOfViewY;
    }
}
