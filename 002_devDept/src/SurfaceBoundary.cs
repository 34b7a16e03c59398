/// <summary>
/// Plain holder of three tm curves and two indices; no behaviour.
/// </summary>
internal sealed class SurfaceBoundary
{
    public tm firstCurve;
    public tm secondCurve;
    public tm thirdCurve;

    public int firstIndex;
    public int secondIndex;
}
