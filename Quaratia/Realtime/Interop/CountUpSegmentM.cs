namespace Quaratia.Realtime.Interop
{
public partial class CountUpSegmentM : SegmentM
{
}
}
