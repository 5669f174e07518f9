/*
 * Creates a native Conconi pane manager in GraphicSize bytes and exposes it as the base widget
 * manager pointer.
 */
namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	public class ConconiGraphicM : SessionGraphicM
	{
		public unsafe ConconiGraphicM()
		{
			m_realObj = (Rowpro.Realtime.Display.WidgetManager*)Module.ConstructConconiPaneManager((Rowpro.Realtime.Display.ConconiPaneManager*)Module.@new(GraphicSize));
		}
	}
}
