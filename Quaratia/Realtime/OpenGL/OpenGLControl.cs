/*
 * Windows Forms controls that draw with OpenGL through a native window, device context and
 * rendering context. Each paint calls GrabContext, then the subclass's glDraw, then glFinish and
 * SwapBuffers. A resize calls GrabContext and resets the viewport before repainting.
 * ColorStudioControl adds a perspective projection whose aspect ratio is recomputed from the
 * control's size on each resize, plus fixed depth, texture and face-culling state.
 */
using System;
using System.Drawing;

namespace Quaratia.Realtime.OpenGL
{
public abstract partial class OpenGLControl : System.Windows.Forms.Control, IDisposable
{
public unsafe OpenGLControl()
{
SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint, true);
SetStyle(System.Windows.Forms.ControlStyles.Opaque, true);
SetStyle(System.Windows.Forms.ControlStyles.ResizeRedraw, true);
SetStyle(System.Windows.Forms.ControlStyles.UserPaint, true);

// GL shows its frame through SwapBuffers in OnPaint, so Forms double buffering stays off.
SetStyle(System.Windows.Forms.ControlStyles.DoubleBuffer, false);

// The handles start null; ReleaseContext deletes a context only when m_hglrc is no longer null.
m_hwnd = null;
m_hdc = null;
m_hglrc = null;
}

protected override void OnPaintBackground(System.Windows.Forms.PaintEventArgs e)
{
// Ignore.  This prevents flashing of the background
}

protected override unsafe void OnPaint(System.Windows.Forms.PaintEventArgs e)
{
base.OnPaint(e);

// GrabContext comes first so that glDraw, glFinish and SwapBuffers all use this control's
// contexts.
GrabContext();
glDraw();
Module1.glFinish();
Module1.SwapBuffers(m_hdc);
}

protected override void OnSizeChanged(System.EventArgs e)
{
base.OnSizeChanged(e);

System.Drawing.Size size = Size;

GrabContext();
// The viewport covers the whole control; for example, an 800x600 control gets (0, 0, 800, 600).
Module1.glViewport(0, 0, size.Width, size.Height);
Invalidate();
}

abstract protected void glDraw();

protected unsafe void ReleaseContext()
{
// m_hglrc is not reset to null after the context is deleted.
if (m_hglrc != null)
Module1.wglDeleteContext(m_hglrc);
}

protected unsafe HWND__* m_hwnd;
protected unsafe HDC__* m_hdc;
protected unsafe HGLRC__* m_hglrc;

protected System.Threading.Thread m_glThread;
}

public partial class ColorStudioControl : OpenGLControl
{
private const uint GL_PROJECTION = 0x1701;
private const uint GL_MODELVIEW = 0x1700;
private const uint GL_DEPTH_TEST = 0x0B71;
private const uint GL_LEQUAL = 0x0203;
private const uint GL_TEXTURE_2D = 0x0DE1;
private const uint GL_CULL_FACE = 0x0B44;
private const uint GL_FRONT = 0x0404;

protected unsafe Quaratia.Realtime.Display3D.Player* m_player;
protected unsafe Quaratia.Realtime.Display3D.Camera* m_camera;
protected double		m_aspectRatio;
protected double		m_fieldOfViewY;

public void SetFieldOfView(double fov)
{
// The new value takes effect only when InitView next runs, which happens on resize.
m_fieldOfViewY = fov;
}

protected override void OnSizeChanged(EventArgs e)
{
base.OnSizeChanged (e);

System.Drawing.Size size = Size;
// The ratio is width over height, so 800x600 gives 1.333; a height of 0 gives Infinity or NaN, not
// an exception.
m_aspectRatio = (double)size.Width / (double)size.Height;

// The aspect ratio must be updated first because gluPerspective reads m_aspectRatio.
InitView();

Invalidate(false);
Update();
}

protected void InitView()
{
double nearZ = 100.0;
double farZ = 2000.0;

Module1.glMatrixMode(GL_PROJECTION);
Module1.glLoadIdentity();

Module1.gluPerspective(m_fieldOfViewY, m_aspectRatio, nearZ, farZ);

Module1.glMatrixMode(GL_MODELVIEW);

Module1.glClearColor(0.14f, 0.22f, 0.36f, 0.0f);

Module1.glEnable(GL_DEPTH_TEST);

Module1.glDepthFunc(GL_LEQUAL);

Module1.glEnable(GL_TEXTURE_2D);

Module1.glEnable(GL_CULL_FACE);
// Culling front faces means only back-facing polygons are drawn.
Module1.glCullFace(GL_FRONT);
}

}
}
