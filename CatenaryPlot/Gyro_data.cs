/// <summary>
/// Holds one true_radheading double, which the constructor sets.
/// </summary>
public struct Gyro_data
{
    public double true_radheading;

    public Gyro_data(double true_radheading)
    {
        this.true_radheading = true_radheading;
    }
}
