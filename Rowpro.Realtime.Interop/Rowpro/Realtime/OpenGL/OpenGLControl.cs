/*
 * Gives a WinForms control its own WGL rendering context, created the first time it is needed. On
 * paint it makes the context current, lets the subclass draw in glDraw, waits with glFinish and
 * swaps buffers. On resize it sets the viewport to the new size, and Dispose deletes the context.
 */
using System;
using System.Threading;
using System.Windows.Forms;
using System.Drawing;
using Microsoft.VisualC;

namespace Rowpro.Realtime.OpenGL
{
    public abstract partial class OpenGLControl : Control
    {

      public OpenGLControl()
      {
        // Set the control styles.
        this.SetStyle( ControlStyles.AllPaintingInWmPaint, true );
        // Opaque styling and the empty OnPaintBackground stop WinForms erasing the control, and
        // DoubleBuffer is off because GL swaps its own buffers.
        this.SetStyle( ControlStyles.Opaque, true );
        this.SetStyle( ControlStyles.ResizeRedraw, true );
        this.SetStyle( ControlStyles.UserPaint, true );
          unsafe
          {
              this.SetStyle(ControlStyles.DoubleBuffer, false);

              // Null handles mean no context yet; GrabContext tests m_hglrc to decide whether to
              // create one.
              m_hwnd = null;
              m_hdc = null;
              m_hglrc = null;
          }
      }
      
      protected override void OnPaintBackground(PaintEventArgs e)
      {
      }
      

      unsafe protected override void OnPaint(PaintEventArgs e)
      {
        base.OnPaint(e);
        
        // The context must be current before glDraw, or its GL calls would go to another context.
        GrabContext();

        glDraw();

        Rowpro.Realtime.OpenGL.ExportsModule.glFinish();
        Rowpro.Realtime.OpenGL.ExportsModule.SwapBuffers(m_hdc);
      }
      

      protected override void OnSizeChanged(EventArgs e)
      {
        base.OnSizeChanged(e);

        Size size = this.Size;

        int width = size.Width;
        int height = size.Height;

        // The viewport is set in this control's context; subclasses that override this call the
        // base first.
        GrabContext();

        Rowpro.Realtime.OpenGL.ExportsModule.glViewport(0, 0, width, height );

        this.Invalidate();
      }

        /// <summary>
        /// Deletes the GL context if one was made, then disposes the control.
        /// </summary>
        protected virtual void Dispose()
      {
        ReleaseContext();

        base.Dispose();
      }
      
      abstract protected void glDraw();

      unsafe protected HWND__ *m_hwnd;
      unsafe protected HDC__ *m_hdc;
      unsafe protected HGLRC__ *m_hglrc;
      
      unsafe protected void ReleaseContext()
      {
        if (m_hglrc != (void*)0)
        {
            Rowpro.Realtime.OpenGL.ExportsModule.wglDeleteContext(m_hglrc);
        }
    }
      
      protected Thread m_glThread;

      /// <summary>
      /// Makes this control's GL context current, creating it (device context, pixel format,
      /// context) on first use.
      /// </summary>
      unsafe protected void GrabContext()
      {
        // On the first call it takes the window handle, gets its device context, describes pixel
        // format 1 and sets it, then creates the context. Later calls only make the context
        // current.
        if (m_hglrc == null)
        {
          m_hwnd = (HWND__*)this.Handle.ToPointer();
          m_hdc = Module.GetDC(m_hwnd);
          tagPIXELFORMATDESCRIPTOR pfd = default(tagPIXELFORMATDESCRIPTOR);
          int format = Module.DescribePixelFormat(m_hdc, 1, (uint)sizeof(tagPIXELFORMATDESCRIPTOR), &pfd);
          Module.SetPixelFormat(m_hdc, format, &pfd);
          m_hglrc = Module.wglCreateContext(m_hdc);
        }
        // Runs on every call so that this control's context is the current one even after another
        // control has used its own.
        Module.wglMakeCurrent(m_hdc, m_hglrc);
      }
  }
}
