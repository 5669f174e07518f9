namespace Quaratia.Realtime.Interop
{
public partial class CoachSegmentM : SegmentM
{
}
}
