/*
 * Session graphic with no members of its own; its inherited native pointer stays null.
 */
namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	public class ImageGraphicM : SessionGraphicM
	{
	}
}
