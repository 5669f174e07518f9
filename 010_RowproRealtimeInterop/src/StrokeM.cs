using Microsoft.VisualC;

namespace Rowpro.Realtime.Interop
{
    public class StrokeM : MovementModelM
    {
      
      /// <summary>
      /// Managed layout of one stroke: strokeRate is an int, and the other fields are doubles.
      /// </summary>
      public struct SingleStrokeM
      {
        public double time;

        public double distance;

        public int strokeRate;

        public double dutyCycle;
      }

      /// <summary>
      /// Native vector holding the stroke data behind this model.
      /// </summary>
      private unsafe std.SingleStrokeVector* m_strokeData;
    }

}
