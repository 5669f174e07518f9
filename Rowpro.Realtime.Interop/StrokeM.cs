/*
 * Turns a managed list of strokes into a native stroke vector, then builds a native Stroke
 * movement model on it. The model is stored in m_realModel and the vector in m_strokeData.
 */
using Microsoft.VisualC;

namespace Rowpro.Realtime.Interop
{
    public class StrokeM : MovementModelM
    {
      
      public struct SingleStrokeM
      {
        public double time;

        public double distance;

        public int strokeRate;

        public double dutyCycle;
      }

      private unsafe std.SingleStrokeVector* m_strokeData;

      /// <summary>
      /// A boat that rows a saved row again: the SingleStrokeM strokes (time in milliseconds,
      /// distance in metres) in order.
      /// </summary>
      public unsafe StrokeM(System.Collections.ArrayList strokes)
      {
        // Allocates and default-constructs a 16-byte vector and reserves count elements. The
        // pointer at offset 4 is read as the first element, and after filling, first + count is
        // written at offset 8. Each list entry must be a SingleStrokeM or the cast throws. Times
        // are truncated to long. When AllocateStorage fails, the vector is passed on as
        // constructed.
        std.SingleStrokeVector* vector = Module.DefaultConstruct((std.SingleStrokeVector*)Module.@new(16u));
        uint count = (uint)strokes.Count;
        if (Module.AllocateStorage(vector, count))
        {
          Rowpro.Realtime.Datasource.SingleStroke* first = (Rowpro.Realtime.Datasource.SingleStroke*)*(int*)((byte*)vector + 4);
          for (int i = 0; i < strokes.Count; i++)
          {
            SingleStrokeM stroke = (SingleStrokeM)strokes[i];
            first[i] = new Rowpro.Realtime.Datasource.SingleStroke();
            first[i].Time = (long)stroke.time;
            first[i].Distance = stroke.distance;
            first[i].StrokeRate = stroke.strokeRate;
            first[i].DutyCycle = stroke.dutyCycle;
          }
          *(int*)((byte*)vector + 8) = (int)(first + count);
        }
        m_strokeData = vector;
        m_realModel = (Rowpro.Realtime.Datasource.MovementModel*)Module.ConstructStroke((Rowpro.Realtime.Datasource.Stroke*)Module.@new(ModelSize), vector);
      }
    }

}
