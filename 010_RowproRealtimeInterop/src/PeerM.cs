namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	public class PeerM : MovementModelM
	{

		private int m_location;

	}
}
