/// <summary>
/// A plain pair of latitude and longitude doubles, both set by the constructor.
/// </summary>
public struct Gps_data
{
    public double lat;
    public double lon;

    public Gps_data(double lat, double lon)
    {
        this.lat = lat;
        this.lon = lon;
    }
}
