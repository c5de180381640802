/// <summary>
/// Holds x, y and depth. The constructor sets transp_name to an empty string, so callers assign the
/// name separately.
/// </summary>
public struct Hipap_data
{
    public double x;
    public double y;
    public double depth;
    public string transp_name;

    public Hipap_data(double x, double y, double depth)
    {
        this.x = x;
        this.y = y;
        this.depth = depth;
        this.transp_name = "";
    }
}
