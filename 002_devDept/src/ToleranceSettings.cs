/// <summary>
/// Holds one coordinate tolerance, 1e-05 by default; one Tolerance overload reads it and the other
/// sets it.
/// </summary>
sealed class ToleranceSettings : SettingsBase
{
  private double myEpsilonForCoordinate;

  public ToleranceSettings()
  {
    Tolerance(1e-05);
  }

  public double Tolerance()
  {
    return myEpsilonForCoordinate;
  }

  public void Tolerance(double value)
  {
    myEpsilonForCoordinate = value;
  }
}
