using System;
using System.Windows.Forms;


namespace jalvivik
{
  /// <summary>
  /// Humid-air helpers working in hPa, g/kg moisture, kJ/kg enthalpy and °C; every formula reads
  /// the shared static pressure pA_hPa, so changing it shifts all results.
  /// </summary>
  public class cPowietrze
  {
    public static double pA_hPa = 1013;
    public static double ro_kg_m3 = 1.2;
    public static double Cp_kJ_kg_K = 1.005;
    #region entalpie_T_x

    /// <summary>
    /// Obliczanie temperatury powietrza na podstawie entalpi=iI [kJ/kg], oraz zapratości=H [g/kg]
    /// </summary>
    /// <param name="I">entalpia [kJ/kg]</param>
    /// <param name="H_gkg">zawartość wilgoci = ilość pary wodnej [g/kg]</param>
    /// <returns>temperatura [°C]</returns>
    public static double IH_grkg2_T(double I, double H_gkg)
    {
      // dane wejściowe i_t w postaci entalpi w [kJ/kg]
      // zamiana entalpi na [kcal/kg]
      double i_t_kcal_kg = I / 4.186;
      // Inverts rEntalpia_kJ_kg for t; dividing the enthalpy by 4.186 matches that method's
      // multiplication, so the pair must keep the same constants to round-trip.
      double temperatura = (i_t_kcal_kg - 0.595 * H_gkg) / (0.240 + 0.470 * H_gkg / 1000.0);

      return temperatura;
    }
    #region Static
    public static double rCisnienieParyNasyconej(double _T)
    {
      // Ciśnienie pary nasyconej wyrażone w hPa
      // Algorytm Guildera określa zależność ciśnienia cząstkowego pary w powietrzu 
      // znajdującego się w stanie nasycenia od temperatury powietrza. 
      // Ciśnienie nasycenia wynosi 6.105 hPa (610,5 Pa) w temperaturze 0ºC I staje się w miarę 
      // wzrostu temperatury coraz większe. 
      if (_T >= 0)
      {
        // Above 0 °C the curve is over water, below it over ice; at 0 °C both give 6.105 hPa, so
        // the split point is continuous.
        return 6.105 * Math.Exp((17.269 * _T) / (237.3 + _T));
      }
      else
      {
        return 6.105 * Math.Exp((21.875 * _T) / (265.5 + _T));
      }
    }

    public static double rXmax(double rTemp)
    {
      // Wilgotność właściwa powietrza w stanie nasycenia X =mv/md [g/kg]
      double rCisNas = rCisnienieParyNasyconej(rTemp);

      // 622 is the water-to-air molar mass ratio times 1000, giving g/kg; e.g. at 20 °C about 23.4
      // hPa gives 622*23.4/989.6 ≈ 14.7 g/kg. Becomes infinite or negative as saturation pressure
      // reaches pA_hPa.
      double rXmax = 622 * rCisNas / (pA_hPa - rCisNas);

      return rXmax;
    }
    public static double rTemp_min(double X_g_kg)
    {
      // wyznaczanie temperatury punktu rosy (cząstkowa para już dochodzi od nasycenia)
      // gdy temperatura spadnie do poniżej punktu rosy, to zaczyna być wydzielana woda z powietrza
      if(X_g_kg == 0)
        throw new Exception("Błąd obliczeń punktu rosy: wilgotność nie może być zerowa");
      // Zero moisture is rejected above because the log of zero partial pressure is undefined.
      double pMinus = 6.11213;              // hPa
      double dValue, dValue1, dValue2;
      dValue = X_g_kg * pA_hPa / (622d + X_g_kg);      // cisnienie czastkowe pary
      dValue1 = dValue / pMinus;
      dValue2 = Math.Log(dValue1, Math.E);
      // Magnus-type inversion with its own constants, not the exact inverse of
      // rCisnienieParyNasyconej, so the dew point and the saturation curve differ slightly.
      return 241.2 * dValue2 / (17.5043 - dValue2);
    }
    public static double rEntalpia2_Tnas(double h_kJ_kg)
    {
      // wyliczenie temperatury na podstawie entalpi przy nasyceniu
      // iteracja z przedziału t od -100 do 100 z krokiem 0,1 

      double temp = -100;
      double X, h1, h2;
      int licz = 0;

      X = rXmax(temp);
      h1 = rEntalpia_kJ_kg(temp, X);

      // Linear scan at 0.1 K steps, about 2000 saturation evaluations per call. The result has 0.1
      // K resolution and is the upper end of the bracketing step.
      while (temp < 100)
      {
        licz++;
        temp = temp + 0.1;
        X = rXmax(temp);
        h2 = rEntalpia_kJ_kg(temp, X);

        // Strict inequalities: an enthalpy exactly on a grid value matches no step and falls
        // through to -99. Values outside the -100..100 °C range also return -99, so callers must
        // treat -99 as a sentinel.
        if (h_kJ_kg > h1 & h_kJ_kg < h2)
        {
          return temp;
        }
        h1 = h2;
      }
      return -99;
    }


        /// <summary>
        /// Oblicza entalpię na podstawie podanej temperatury powietrza oraz zawartości wilgoci X
        /// </summary>
        /// <param name="t_C">Temperatura powietrza w [°C]</param>
        /// <param name="X_g_kg">Zawartość wilgoci w [g/kg]</param>
        /// <returns>entalpia [kJ/kg]</returns>
        public static double rEntalpia_kJ_kg(double t_C, double X_g_kg)
    {
      // Dry air 0.24 and vapour 0.47 kcal/kg·K plus 595 kcal/kg latent heat, converted to kJ with
      // 4.186; e.g. 20 °C and 10 g/kg give about 45.4 kJ/kg.
      return (0.24 * t_C + 595 * X_g_kg / 1000 + 0.47 * t_C * X_g_kg / 1000) * 4.186;
    }
    public static double rgkg2pr(double X, double rTemp)
    {
      // Temperatures below -20 °C are clamped, so relative humidity there is computed against the
      // -20 °C saturation pressure.
      if (rTemp < -20)
      {
        rTemp = -20;
      }

      double rConcCisnienieNasycenia = rCisnienieParyNasyconej(rTemp);
      // Uses a fixed 1013 hPa and 622.2 rather than pA_hPa and 622, so it diverges from rXmax and
      // rPr2gkg when the pressure is changed.
      double rConcCisnienieParyMolekuly = X * 1013 / (622.2 + X);
      double rHi = 100 * rConcCisnienieParyMolekuly / rConcCisnienieNasycenia;
      // Capped at 100 %: supersaturated input reads as saturated.
      if (rHi > 100)
      {
        return 100;
      }
      else
      {
        return rHi;
      }
    }
    public static double rPr2gkg(double Fi, double rTemp)
    {
      double dPCisNas = cPowietrze.rCisnienieParyNasyconej(rTemp);
      double dPCast = Fi * dPCisNas / 100;
      return (622.2 * dPCast) / (pA_hPa - dPCast);
    }
    #endregion
    #endregion
  }
}
