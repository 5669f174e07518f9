namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	public class ConconiSessionM : SessionM
	{

		protected int m_maxHeartRate;

	}
}
