/*
 * Sizes one rotary heat-exchanger wheel, or a pair whose efficiencies combine as 1−(1−η)², from
 * tables in a SQLite database. It derives outlet temperatures and humidities, pressure drops, an
 * estimated mass, a product code and monthly savings. iOblicz is the entry point: it reads the
 * wheel's table id and limits, checks the inputs, and then calls rObliczTemp2. That method fits
 * linear planes through six tabulated points around the operating point, while iObliczSpadek
 * interpolates pressure drop. Results go to private fields that are read through getter-only
 * properties. iObliczOszczednosci must follow a successful iOblicz, because it reuses the id and
 * efficiencies kept on the object.
 */
using System;
using Mono.Data.Sqlite;

namespace jalvivik
{
	/// <summary>
	/// Holds both inputs and results of one calculation. The private result fields are written by
	/// iOblicz and the methods it calls. RR1 and RR2 are child objects used only when
	/// RRLiczbaWymiennikow is 2.
	/// </summary>
	[Serializable]
	public class cRR
	{
		/// <summary>
		/// Id of the row in table RR, set by iCzytajID. rObliczTemp2 returns 0 at once while it is
		/// 0 or less. For diameters under 500 it holds the 500 mm table's id.
		/// </summary>
		private int _idRR;

		private string _skod;

		/// <summary>
		/// The outlet fields are written by iOblicz: directly in two-wheel mode, otherwise through
		/// rObliczTemp2 in operating-point mode.
		/// </summary>
		private double _tn_out;

		private double _tw_out;

		private double _fin_out_pr;

		private double _fiw_out_pr;

		/// <summary>
		/// Pressure drops come from iObliczSpadek and are doubled in two-wheel mode.
		/// </summary>
		private int _dPn;

		private int _dPw;

		/// <summary>
		/// Result of rObliczMase, doubled in two-wheel mode.
		/// </summary>
		private double _rMasa_kg;

		public bool boObliczeniaOK;

		public bool boEnergiaOK;

		public cRR RR1;

		public cRR RR2;

		/// <summary>
		/// Only the value 2 selects the two-wheel paths in iOblicz, iObliczOszczednosci and
		/// sWyznaczKod. KopiujDane resets it to 1 on the copy.
		/// </summary>
		public int RRLiczbaWymiennikow = 1;

		/// <summary>
		/// Integer flows. iOblicz requires Vn/Vw between about 0.87 and 1.15, rObliczTemp2 requires
		/// Vw/Vn between 0.67 and 1.5, and iWeryfikujDane checks both flows against Vmin..Vmax.
		/// </summary>
		public int Vn;

		public int Vw;

		/// <summary>
		/// In operating-point mode rObliczTemp2 overwrites this with its _tn argument; iOblicz
		/// passes tn_in itself.
		/// </summary>
		public double tn_in;

		public double tw_in;

		public double fin_in_pr;

		public double fiw_in_pr;

		/// <summary>
		/// Equals 1.2 × Vn × (tn_out − tn_in) / 3600 and uses temperatures only, whereas
		/// rMoc_n_total_kW uses enthalpies.
		/// </summary>
		public double rMocDry_kW;

		public double rMocWet_kW;

		public int B_mm;

		/// <summary>
		/// Read only by rObliczMase. It is independent of SrednicaRotora, which picks the data
		/// table.
		/// </summary>
		public int D_mm;

		public int H_mm;

		public int G_mm = 325;

		public bool boStandardowyRozmiarObudowy = true;

		public eRRSzerokosciRotora SzerokoscRotora = eRRSzerokosciRotora._200mm;

		/// <summary>
		/// Its integer value is passed as srednica_mm and compared with 500, so it is read as a
		/// diameter in millimetres.
		/// </summary>
		public eRRSredniceRotora SrednicaRotora = eRRSredniceRotora._500mm;

		public eRRRozstawLamel RRRozstawLamel = eRRRozstawLamel._19;

		/// <summary>
		/// These limits come from the RR row read by iCzytajID and are checked by iWeryfikujDane.
		/// They stay 0 until iCzytajID runs.
		/// </summary>
		private int Vmin;

		private int Vmax;

		private int Bmin;

		private int Bmax;

		private int Hmin;

		private int Hmax;

		public eRRPolozenieSilnika PolozenieSilnika;

		public eRRPodzialWymiennika PodzialWymiennika;

		public eRRSektorCzyszczacy SektorCzyszczacy;

		public eRRRodzajNapedu RodzajNapedu;

		public eRRMaterialRotora MaterialRotora;

		/// <summary>
		/// Selects the rows of table temperatury that iObliczOszczednosci loads.
		/// </summary>
		public int idMiasto;

		public string sMiasto = "";

		public double oszczednosci_rok;

		/// <summary>
		/// The four monthly arrays are indexed by month minus one and filled by
		/// iObliczOszczednosci.
		/// </summary>
		public double[] oszczednosci = new double[12];

		public double[] bez_wymiennika = new double[12];

		public double[] temperatury = new double[12];

		public double[] sprawnosci = new double[12];

		/// <summary>
		/// Multiplied by each month's day count to turn power into monthly totals.
		/// </summary>
		public int iGodziny = 12;

		public int ilosc = 1;

		public double CenaNetto_PLN;

		public double eta_n_dry;

		public double eta_n_wet;

		public double eta_w_dry;

		/// <summary>
		/// Unlike the other three efficiencies it is private. fi_w_out_gkg treats the value 0 as no
		/// moisture change on the exhaust side.
		/// </summary>
		private double eta_w_wet;

		/// <summary>
		/// Multiplies only the dry efficiencies in rObliczTemp2, supply and exhaust, and not the
		/// wet ones. KopiujDane does not copy it, so copies use 1.0.
		/// </summary>
		public double wspolczynnik = 1.0;

		public string lan = "";

		public int idRR
		{
			get
			{
				return this._idRR;
			}
		}

		public string sKod
		{
			get
			{
				return this._skod;
			}
		}

		public double tn_out
		{
			get
			{
				return this._tn_out;
			}
		}

		public double tw_out
		{
			get
			{
				return this._tw_out;
			}
		}

		public double fin_out_pr
		{
			get
			{
				return this._fin_out_pr;
			}
		}

		public double fiw_out_pr
		{
			get
			{
				return this._fiw_out_pr;
			}
		}

		public int dPn
		{
			get
			{
				return this._dPn;
			}
		}

		public int dPw
		{
			get
			{
				return this._dPw;
			}
		}

		public double rMasa_kg
		{
			get
			{
				return this._rMasa_kg;
			}
		}

		/// <summary>
		/// Gives 375 only for the 250 mm width and 325 for every other width.
		/// </summary>
		public int A_mm
		{
			get
			{
				if (this.SzerokoscRotora == eRRSzerokosciRotora._250mm)
				{
					return 375;
				}
				return 325;
			}
		}

		public double fi_n_gkg
		{
			get
			{
				return cPowietrze.rPr2gkg(this.fin_in_pr, this.tn_in);
			}
		}

		public double fi_n_out_gkg
		{
			get
			{
				// When eta_n_wet is exactly 0, outlet moisture equals inlet moisture, and
				// _fin_out_pr and _tn_out are not read.
				if (this.eta_n_wet == 0.0)
				{
					return this.fi_n_gkg;
				}
				return cPowietrze.rPr2gkg(this._fin_out_pr, this._tn_out);
			}
		}

		public double fi_w_gkg
		{
			get
			{
				return cPowietrze.rPr2gkg(this.fiw_in_pr, this.tw_in);
			}
		}

		public double fi_w_out_gkg
		{
			get
			{
				// eta_w_wet is 0 whenever rObliczTemp2 found rTemp_min of the exhaust moisture not
				// above tn_in, so the exhaust then keeps its inlet moisture.
				if (this.eta_w_wet == 0.0)
				{
					return cPowietrze.rPr2gkg(this.fiw_in_pr, this.tw_in);
				}
				return cPowietrze.rPr2gkg(this._fiw_out_pr, this._tw_out);
			}
		}

		public double kondensat_w_kg_h
		{
			get
			{
				// Sums the moisture lost by both streams, weighted by flow. Example: fi_w_gkg 8,
				// fi_w_out_gkg 6, Vw 1000 and no supply change give 0.001 × 2000 × 1.2 = 2.4.
				double kondensat = 0.001 * ((this.fi_w_gkg - this.fi_w_out_gkg) * this.Vw + (this.fi_n_gkg - this.fi_n_out_gkg) * this.Vn) * 1.2;
				// When the two changes sum to a gain, the negative total is clamped to 0.
				if (kondensat > 0.0)
				{
					return kondensat;
				}
				return 0.0;
			}
		}

		public double rNPredkosc_ms
		{
			get
			{
				try
				{
					// The radius in metres is 0.0005 times the diameter value. For 500 this gives
					// 0.25, so flowArea = 11309.73 × 0.0625 / 2 ≈ 353.4, and Vn = 1000 yields
					// about 2.83.
					double radius = 0.0005 * (int)this.SrednicaRotora;
					double flowArea = 11309.733552923255 * radius * radius / 2.0;
					return this.Vn / flowArea;
				}
				catch
				{
				}
				return 0.0;
			}
		}

		public double rWPredkosc_ms
		{
			get
			{
				try
				{
					// Uses the same area as rNPredkosc_ms, divided into Vw instead of Vn.
					double radius = 0.0005 * (int)this.SrednicaRotora;
					double flowArea = 11309.733552923255 * radius * radius / 2.0;
					return this.Vw / flowArea;
				}
				catch
				{
				}
				return 0.0;
			}
		}

		public double rMoc_n_total_kW
		{
			get
			{
				double hIn = cPowietrze.rEntalpia_kJ_kg(this.tn_in, this.fi_n_gkg);
				double hOut = cPowietrze.rEntalpia_kJ_kg(this._tn_out, this.fi_n_out_gkg);
				// Enthalpy gain times flow. Example: hOut − hIn = 15 and Vn = 1000 give 15 × 1000
				// × 1.2 / 3600 = 5.
				return (hOut - hIn) * this.Vn * 1.2 / 3600.0;
			}
		}

		private double rMoc_w_total_kW
		{
			get
			{
				double hIn = cPowietrze.rEntalpia_kJ_kg(this.tw_in, this.fi_w_gkg);
				double hOut = cPowietrze.rEntalpia_kJ_kg(this._tw_out, this.fi_w_out_gkg);
				// Exhaust counterpart using Vw. It comes out negative when the exhaust leaves with
				// less enthalpy than it entered with.
				return (hOut - hIn) * this.Vw * 1.2 / 3600.0;
			}
		}

		public cRR()
		{
		}

		/// <summary>
		/// Copies the inlet state, flows, rotor options and B/H so the target can be calculated on
		/// its own. It forces RRLiczbaWymiennikow to 1, so the copy runs the single-wheel path.
		/// D_mm, housing options, city and wspolczynnik are not copied and keep the target's own
		/// values.
		/// </summary>
		public void KopiujDane(cRR _RR)
		{
			this.fin_in_pr = _RR.fin_in_pr;
			this.fiw_in_pr = _RR.fiw_in_pr;
			this.ilosc = _RR.ilosc;
			this.RRLiczbaWymiennikow = 1;
			this.RRRozstawLamel = _RR.RRRozstawLamel;
			this.SrednicaRotora = _RR.SrednicaRotora;
			this.SzerokoscRotora = _RR.SzerokoscRotora;
			this.MaterialRotora = _RR.MaterialRotora;
			this.tn_in = _RR.tn_in;
			this.tw_in = _RR.tw_in;
			this.Vn = _RR.Vn;
			this.Vw = _RR.Vw;
			this.B_mm = _RR.B_mm;
			this.H_mm = _RR.H_mm;
		}

		/// <summary>
		/// Returns the pressure drop at flow V, interpolated linearly between the nearest tabulated
		/// flows above and below. The tabulated temperature closest to t only breaks ties. The
		/// result is truncated to int after the width and spacing factors are applied.
		/// </summary>
		public int iObliczSpadek(int V, int t)
		{
			SqliteConnection conn;
			try
			{
				conn = cCPdm.Conn();
			}
			catch (Exception ex)
			{
				throw ex;
			}
			// Finds the nearest tabulated Vn at or above V. If no row exists, it throws, so a V
			// above the largest tabulated flow fails here.
			string cmdText = "SELECT Vn,dP  FROM dane_RR where idRR=@idRR and (Vn-@Vn)>=0  order by abs(Vn-@Vn),abs(tn-@tn) limit 1 ";
			SqliteCommand cmd = new SqliteCommand(cmdText, conn);
			cmd.Parameters.Clear();
			cmd.Parameters.AddWithValue("@idRR", this._idRR);
			cmd.Parameters.AddWithValue("@Vn", V);
			cmd.Parameters.AddWithValue("@tn", t);
			int vUp = 0;
			int vDown = 0;
			int dpUp = 0;
			int dpDown = 0;
			try
			{
				SqliteDataReader reader = cmd.ExecuteReader();
				if (!reader.HasRows)
				{
					conn.Close();
					throw new Exception("Brak danych dla wymiennika");
				}
				reader.Read();
				vUp = (int)reader["Vn"];
				dpUp = (int)reader["dP"];
				reader.Close();
			}
			catch (Exception ex2)
			{
				throw ex2;
			}
			// Finds the nearest tabulated Vn at or below V in the same way.
			cmdText = "SELECT Vn,dP  FROM dane_RR where idRR=@idRR and (Vn-@Vn)<=0  order by abs(Vn-@Vn),abs(tn-@tn) limit 1 ";
			cmd.CommandText = cmdText;
			cmd.Parameters.Clear();
			cmd.Parameters.AddWithValue("@idRR", this._idRR);
			cmd.Parameters.AddWithValue("@Vn", V);
			cmd.Parameters.AddWithValue("@tn", t);
			try
			{
				SqliteDataReader reader = cmd.ExecuteReader();
				if (!reader.HasRows)
				{
					conn.Close();
					throw new Exception("Brak danych dla wymiennika");
				}
				reader.Read();
				vDown = (int)reader["Vn"];
				dpDown = (int)reader["dP"];
				reader.Close();
			}
			catch
			{
			}
			// A 250 mm width multiplies the drop by 1.4 and the _17 spacing by 1.25. With both,
			// the factor is 1.75.
			double factor = 1.0;
			if (this.SzerokoscRotora == eRRSzerokosciRotora._250mm)
			{
				factor = 1.4;
			}
			if (this.RRRozstawLamel == eRRRozstawLamel._17)
			{
				factor *= 1.25;
			}
			conn.Close();
			// An exact tabulated flow makes both queries return the same Vn. Dividing by vDown −
			// vUp would then divide by zero, so dpUp is used directly.
			if (vUp == vDown)
			{
				return (int)(factor * dpUp);
			}
			// The interpolation term is integer arithmetic. Example: V 1500, vUp 2000/dpUp 120 and
			// vDown 1000/dpDown 60 give 120 + (−500 × −60)/(−1000) = 90, or 126 with the 250 mm
			// width.
			return (int)(factor * (dpUp + (V - vUp) * (dpDown - dpUp) / (vDown - vUp)));
		}

		/// <summary>
		/// Fills monthly heat with no exchanger (bez_wymiennika) and recovered heat (oszczednosci)
		/// from the city's mean monthly temperatures, then sums the recovered heat into
		/// oszczednosci_rok. It always returns 0.
		/// </summary>
		public int iObliczOszczednosci()
		{
			SqliteConnection conn;
			try
			{
				conn = cCPdm.Conn();
			}
			catch (Exception ex)
			{
				throw ex;
			}
			SqliteCommand cmd = new SqliteCommand("select * from temperatury where idMiasto = @idMiasto order by idMiesiac", conn);
			cmd.Parameters.Clear();
			cmd.Parameters.AddWithValue("@idMiasto", this.idMiasto);
			SqliteDataReader reader = cmd.ExecuteReader();
			// Each row's idMiesiac is taken as month 1..12. Months with no row keep whatever the
			// array held before.
			while (reader.Read())
			{
				int idMiesiac = (int)reader["idMiesiac"];
				this.temperatury[idMiesiac - 1] = (double)reader["Temp_sr"];
			}
			reader.Close();
			conn.Close();
			int month = 0;
			double moc_kW_ = 0.0;
			double sprawnosc_ = 0.0;
			this.oszczednosci_rok = 0.0;
			month = 1;
			while (month <= 12)
			{
				if (this.RRLiczbaWymiennikow == 2)
				{
					// Two-wheel mode calculates a fresh copy at the month's temperature and takes
					// its enthalpy-based supply power. RR1's range check then applies to that
					// temperature, so a monthly mean below −30 throws.
					cRR rr = new cRR();
					rr.KopiujDane(this);
					rr.RRLiczbaWymiennikow = 2;
					rr.tn_in = this.temperatury[month - 1];
					rr.tw_in = this.tw_in;
					rr.iOblicz();
					moc_kW_ = rr.rMoc_n_total_kW;
					sprawnosc_ = rr.eta_n_dry;
				}
				else
				{
					// Single-wheel mode evaluates at the month's temperature in savings mode. This
					// depends on _idRR and eta_n_dry from an earlier iOblicz.
					this.rObliczTemp2(this.temperatury[month - 1], ref moc_kW_, ref sprawnosc_, TypObliczen.Oszczednosc);
				}
				// Heat needed to bring supply air up to tw_in. Example: Vn 3600, tw_in 20 and a
				// mean of −5 give 1.2 × 3600 × 25 / 3600 = 30.
				double heatLoss_kW = 1.2 * this.Vn * (this.tw_in - this.temperatury[month - 1]) / 3600.0;
				// Multiplies both powers by iGodziny and the month's days. February always counts
				// 28, so January with 30 and iGodziny 12 gives 30 × 12 × 31 = 11160.
				switch (month)
				{
				case 1:
					this.bez_wymiennika[month - 1] = heatLoss_kW * this.iGodziny * 31.0;
					this.oszczednosci[month - 1] = moc_kW_ * this.iGodziny * 31.0;
					break;
				case 2:
					this.bez_wymiennika[month - 1] = heatLoss_kW * this.iGodziny * 28.0;
					this.oszczednosci[month - 1] = moc_kW_ * this.iGodziny * 28.0;
					break;
				case 3:
					this.bez_wymiennika[month - 1] = heatLoss_kW * this.iGodziny * 31.0;
					this.oszczednosci[month - 1] = moc_kW_ * this.iGodziny * 31.0;
					break;
				case 4:
					this.bez_wymiennika[month - 1] = heatLoss_kW * this.iGodziny * 30.0;
					this.oszczednosci[month - 1] = moc_kW_ * this.iGodziny * 30.0;
					break;
				case 5:
					this.bez_wymiennika[month - 1] = heatLoss_kW * this.iGodziny * 31.0;
					this.oszczednosci[month - 1] = moc_kW_ * this.iGodziny * 31.0;
					break;
				case 6:
					this.bez_wymiennika[month - 1] = heatLoss_kW * this.iGodziny * 30.0;
					this.oszczednosci[month - 1] = moc_kW_ * this.iGodziny * 30.0;
					break;
				case 7:
					this.bez_wymiennika[month - 1] = heatLoss_kW * this.iGodziny * 31.0;
					this.oszczednosci[month - 1] = moc_kW_ * this.iGodziny * 31.0;
					break;
				case 8:
					this.bez_wymiennika[month - 1] = heatLoss_kW * this.iGodziny * 31.0;
					this.oszczednosci[month - 1] = moc_kW_ * this.iGodziny * 31.0;
					break;
				case 9:
					this.bez_wymiennika[month - 1] = heatLoss_kW * this.iGodziny * 30.0;
					this.oszczednosci[month - 1] = moc_kW_ * this.iGodziny * 30.0;
					break;
				case 10:
					this.bez_wymiennika[month - 1] = heatLoss_kW * this.iGodziny * 31.0;
					this.oszczednosci[month - 1] = moc_kW_ * this.iGodziny * 31.0;
					break;
				case 11:
					this.bez_wymiennika[month - 1] = heatLoss_kW * this.iGodziny * 30.0;
					this.oszczednosci[month - 1] = moc_kW_ * this.iGodziny * 30.0;
					break;
				case 12:
					this.bez_wymiennika[month - 1] = heatLoss_kW * this.iGodziny * 31.0;
					this.oszczednosci[month - 1] = moc_kW_ * this.iGodziny * 31.0;
					break;
				}
				this.sprawnosci[month - 1] = sprawnosc_;
				this.oszczednosci_rok += this.oszczednosci[month - 1];
				month++;
			}
			return 0;
		}

		/// <summary>
		/// Takes the first RR row that matches the diameter and material, and throws when there is
		/// none. It must run before iWeryfikujDane and rObliczTemp2, which read the limits and the
		/// id it sets.
		/// </summary>
		private int iCzytajID()
		{
			SqliteConnection conn;
			try
			{
				conn = cCPdm.Conn();
			}
			catch (Exception ex)
			{
				throw ex;
			}
			SqliteCommand cmd = new SqliteCommand("select idRR, V_min, V_max, B_min, B_max, H_min, H_max from RR where srednica_mm = @srednica_mm and rodzaj_wirnika = @rodzaj_wirnika", conn);
			cmd.Parameters.Clear();
			cmd.Parameters.AddWithValue("@srednica_mm", (int)this.SrednicaRotora);
			cmd.Parameters.AddWithValue("@rodzaj_wirnika", (int)this.MaterialRotora);
			try
			{
				SqliteDataReader reader = cmd.ExecuteReader();
				if (reader.Read())
				{
					this._idRR = (int)reader["idRR"];
					this.Vmin = (int)reader["V_min"];
					this.Vmax = (int)reader["V_max"];
					this.Bmin = (int)reader["B_min"];
					this.Bmax = (int)reader["B_max"];
					this.Hmin = (int)reader["H_min"];
					this.Hmax = (int)reader["H_max"];
					reader.Close();
					conn.Close();
				}
				else
				{
					throw new Exception("Database error/Brak danych wymiennika w bazie");
				}
			}
			catch (Exception ex2)
			{
				conn.Close();
				throw ex2;
			}
			return 0;
		}

		/// <summary>
		/// Builds the product code from the options in a fixed order. Example: Higroskopijny, _19,
		/// one 200 mm wheel, diameter 500, 700×750, poziomy, no sector, na_dole_z_lewej_strony and
		/// Standardowy_napęd_i_sterowanie give CRH-19-200-500-700x750-H-0-1-DC. An enum value not
		/// listed adds nothing.
		/// </summary>
		public string sWyznaczKod()
		{
			string kod = "CRA-19";
			kod = ((this.MaterialRotora != eRRMaterialRotora.Higroskopijny) ? "CRA" : "CRH");
			kod = ((this.RRRozstawLamel != eRRRozstawLamel._17) ? (kod + "-19") : (kod + "-17"));
			// Two-wheel mode writes twice the width, 400 or 500.
			if (this.RRLiczbaWymiennikow == 2)
			{
				switch (this.SzerokoscRotora)
				{
				case eRRSzerokosciRotora._200mm:
					kod += "-400";
					break;
				case eRRSzerokosciRotora._250mm:
					kod += "-500";
					break;
				}
			}
			else
			{
				switch (this.SzerokoscRotora)
				{
				case eRRSzerokosciRotora._200mm:
					kod += "-200";
					break;
				case eRRSzerokosciRotora._250mm:
					kod += "-250";
					break;
				}
			}
			kod = kod + "-" + ((int)this.SrednicaRotora).ToString();
			kod = kod + "-" + this.B_mm + "x" + this.H_mm;
			switch (this.PodzialWymiennika)
			{
			case eRRPodzialWymiennika.poziomy:
				kod += "-H";
				break;
			case eRRPodzialWymiennika.pionowy:
				kod += "-V";
				break;
			}
			switch (this.SektorCzyszczacy)
			{
			case eRRSektorCzyszczacy.bez_sektora_czyszczącego:
				kod += "-0";
				break;
			case eRRSektorCzyszczacy.przod_prawa_gora:
				kod += "-F1";
				break;
			case eRRSektorCzyszczacy.przod_lewa_dol:
				kod += "-F2";
				break;
			case eRRSektorCzyszczacy.tyl_prawa_gora:
				kod += "-R1";
				break;
			case eRRSektorCzyszczacy.tyl_lewa_dol:
				kod += "-R2";
				break;
			}
			switch (this.PolozenieSilnika)
			{
			case eRRPolozenieSilnika.na_górze_z_lewej_strony:
				kod += "-3";
				break;
			case eRRPolozenieSilnika.na_górze_z_prawej_strony:
				kod += "-4";
				break;
			case eRRPolozenieSilnika.na_dole_z_prawej_strony:
				kod += "-2";
				break;
			case eRRPolozenieSilnika.na_dole_z_lewej_strony:
				kod += "-1";
				break;
			}
			switch (this.RodzajNapedu)
			{
			case eRRRodzajNapedu.Brak_napędu:
				kod += "-00";
				break;
			case eRRRodzajNapedu.Tylko_napęd:
				kod += "-D0";
				break;
			case eRRRodzajNapedu.Standardowy_napęd_i_sterowanie:
				kod += "-DC";
				break;
			}
			return kod;
		}

		/// <summary>
		/// Checks housing size and both flows against the limits iCzytajID read, then fixed ranges
		/// for the inlet temperatures and humidities. The first violation throws. Bounds are
		/// inclusive, so tn_in = 35 passes and 35.1 fails.
		/// </summary>
		private int iWeryfikujDane()
		{
			if (this.B_mm > this.Bmax | this.B_mm < this.Bmin | this.H_mm > this.Hmax | this.H_mm < this.Hmin)
			{
				throw new Exception("Wrong housing size/Wprowadzone gabaryty wymiennika poza dopuszczalnym zakresem");
			}
			if (this.Vmin > this.Vn || this.Vmin > this.Vw || this.Vmax < this.Vn || this.Vmax < this.Vw)
			{
				throw new Exception("Wrong air volume/Wprowadzone natężenie przepływu poza dozwolonym zakresem: <" + this.Vmin + "..." + this.Vmax + ">");
			}
			if (this.tn_in < -30.0 || this.tn_in > 35.0)
			{
				throw new Exception("Supply temp. out of range/Temperatura nawiewu poza dozwolonym zakresem <-30..35>");
			}
			if (this.tw_in < 0.0 || this.tw_in > 45.0)
			{
				throw new Exception("Exhaust temp. out of range/Temperatura wywiewu poza dozwolonym zakresem <0..45>");
			}
			if (this.fin_in_pr < 0.0 || this.fin_in_pr > 100.0)
			{
				throw new Exception("Supply humidity out of range/Wilgotność nawiewu poza zakresem");
			}
			if (this.fiw_in_pr < 0.0 || this.fiw_in_pr > 90.0)
			{
				throw new Exception("Exhaust humidity out of range/Wilgotność wywiewu poza zakresem <0..90>");
			}
			return 0;
		}

		/// <summary>
		/// Runs the whole selection and fills every result field, or throws with a message
		/// describing the first problem found. It returns 0, or the nested call's result for
		/// diameters under 500.
		/// </summary>
		public int iOblicz()
		{
			double moc_kW_ = 0.0;
			double sprawnosc_ = 0.0;
			// Checked first, because the ratio below divides by Vw.
			if (this.Vw == 0)
			{
				throw new Exception("Strumień powietrza nie może być zerowy / Air flow can't be zero");
			}
			// Example: Vn 1150 with Vw 1000 gives 1.15 and passes, while 1200 fails. On the low
			// side 870/1000 passes and 869/1000 fails.
			if ((double)this.Vn / this.Vw > 1.15 | (double)this.Vn / this.Vw < 0.8694896095991653)
			{
				throw new Exception("Przekroczony dozwolony stosunek strumieni powietrza / Air flow ratio beyond the limit");
			}
			if (this.RRLiczbaWymiennikow == 2)
			{
				if (this.RR1 == null)
				{
					this.RR1 = new cRR();
				}
				if (this.RR2 == null)
				{
					this.RR2 = new cRR();
				}
				// Both children receive the inputs and D_mm, but only RR1 is calculated. Its
				// values stand for each of the two wheels.
				this.RR1.KopiujDane(this);
				this.RR2.KopiujDane(this);
				this.RR1.D_mm = this.D_mm;
				this.RR2.D_mm = this.D_mm;
				// The code is built while RRLiczbaWymiennikow is 2, so it carries the doubled
				// width.
				this._skod = this.sWyznaczKod();
				try
				{
					this.RR1.iOblicz();
				}
				catch (Exception ex)
				{
					throw ex;
				}
				this._dPn = 2 * this.RR1.dPn;
				this._dPw = 2 * this.RR1.dPw;
				this._rMasa_kg = 2.0 * this.RR1.rMasa_kg;
				double xwOutBalance;
				// The side with the smaller flow takes the combined efficiencies. The other side
				// follows from moisture and enthalpy balances scaled by the flow ratio.
				if (this.Vn <= this.Vw)
				{
					// Two equal stages combine as 1 − (1 − η)². Example: 70 % per wheel gives 100
					// × (1 − 0.09) = 91 %.
					this.eta_n_dry = 100.0 * (1.0 - (1.0 - 0.01 * this.RR1.eta_n_dry) * (1.0 - 0.01 * this.RR1.eta_n_dry));
					this.eta_n_wet = 100.0 * (1.0 - (1.0 - 0.01 * this.RR1.eta_n_wet) * (1.0 - 0.01 * this.RR1.eta_n_wet));
					this.eta_w_dry = 100.0 * (1.0 - (1.0 - 0.01 * this.RR1.eta_w_dry) * (1.0 - 0.01 * this.RR1.eta_w_dry));
					this._tn_out = this.tn_in + 0.01 * this.eta_n_dry * (this.tw_in - this.tn_in);
					this._tw_out = this.tw_in + this.eta_w_dry * (this.tn_in - this.tw_in) / 100.0;
					this.rMocDry_kW = 1.2 * this.Vn * (this._tn_out - this.tn_in) / 3600.0;
					double xnIn = cPowietrze.rPr2gkg(this.fin_in_pr, this.tn_in);
					double xwIn = cPowietrze.rPr2gkg(this.fiw_in_pr, this.tw_in);
					double xnOut = xnIn + 0.01 * this.eta_n_wet * (xwIn - xnIn);
					// Moisture balance. Example: xnIn 2, xwIn 8 and eta_n_wet 60 give xnOut = 5.6.
					// With Vn 900 and Vw 1000, xwOutBalance = 8 − 3.6 × 0.9 = 4.76.
					xwOutBalance = xwIn - (xnOut - xnIn) * this.Vn / this.Vw;
					double dhN = cPowietrze.rEntalpia_kJ_kg(this.tn_out, xnOut) - cPowietrze.rEntalpia_kJ_kg(this.tn_in, xnIn);
					// The exhaust loses the supply's enthalpy gain times Vn/Vw. _tw_out from
					// rEntalpia2_Tnas replaces the efficiency-based estimate set a few lines
					// above.
					double hwOut = cPowietrze.rEntalpia_kJ_kg(this.tw_in, xwIn) - dhN * this.Vn / this.Vw;
					this._tw_out = cPowietrze.rEntalpia2_Tnas(hwOut);
					// The exhaust efficiencies are recomputed from the balanced outlet values, so
					// eta_w_dry can differ from the combined value set above.
					this.eta_w_wet = 100.0 * (xwOutBalance - xwIn) / (xnIn - xwIn);
					this._fin_out_pr = cPowietrze.rgkg2pr(xnOut, this.tn_out);
					this._fiw_out_pr = cPowietrze.rgkg2pr(xwOutBalance, this.tw_out);
					this.eta_w_dry = 100.0 * (this.tw_out - this.tw_in) / (this.tn_in - this.tw_in);
				}
				else
				{
					this.eta_w_dry = 100.0 * (1.0 - (1.0 - 0.01 * this.RR1.eta_w_dry) * (1.0 - 0.01 * this.RR1.eta_w_dry));
					this.eta_w_wet = 100.0 * (1.0 - (1.0 - 0.01 * this.RR1.eta_w_wet) * (1.0 - 0.01 * this.RR1.eta_w_wet));
					this._tw_out = this.tw_in + 0.01 * this.eta_w_dry * (this.tn_in - this.tw_in);
					double xnIn = cPowietrze.rPr2gkg(this.fin_in_pr, this.tn_in);
					double xwIn = cPowietrze.rPr2gkg(this.fiw_in_pr, this.tw_in);
					double xwOut = xwIn + 0.01 * this.eta_w_wet * (xnIn - xwIn);
					this._fiw_out_pr = cPowietrze.rgkg2pr(xwOut, this._tw_out);
					double xnOut = xnIn - (xwOut - xwIn) * this.Vw / this.Vn;
					double hwIn = cPowietrze.rEntalpia_kJ_kg(this.tw_in, xwIn);
					double dhW = cPowietrze.rEntalpia_kJ_kg(this._tw_out, xwOut) - hwIn;
					double hnOut = cPowietrze.rEntalpia_kJ_kg(this.tn_in, xnIn) - dhW * this.Vw / this.Vn;
					// This branch mirrors the one above: supply moisture and enthalpy follow from
					// the exhaust change times Vw/Vn. The outlet temperature comes from IH_grkg2_T
					// with both enthalpy and moisture.
					this._tn_out = cPowietrze.IH_grkg2_T(hnOut, xnOut);
					this._fin_out_pr = cPowietrze.rgkg2pr(xnOut, this.tn_out);
					this.eta_n_dry = 100.0 * (this.tn_out - this.tn_in) / (this.tw_in - this.tn_in);
					this.eta_n_wet = 100.0 * (xnOut - xnIn) / (xwIn - xnIn);
				}
				return 0;
			}
			try
			{
				// Diameters below 500 are calculated as a 500 mm wheel. Flows are scaled by
				// (500/D)^2 so that face velocity stays the same; for example, D = 400 makes Vn =
				// 1000 into 1562. The 700x750 housing only has to pass the range check for the 500
				// mm table. Mass and code still use this object's own size; the table id is the
				// 500 mm table's, which iObliczOszczednosci reads through rObliczTemp2.
				if ((int)this.SrednicaRotora < 500)
				{
					cRR rr500 = new cRR();
					rr500.SrednicaRotora = eRRSredniceRotora._500mm;
					rr500.MaterialRotora = this.MaterialRotora;
					rr500.SzerokoscRotora = this.SzerokoscRotora;
					rr500.RRRozstawLamel = this.RRRozstawLamel;
					rr500.Vn = (int)(this.Vn * Math.Pow(500.0 / (int)this.SrednicaRotora, 2.0));
					rr500.Vw = (int)(this.Vw * Math.Pow(500.0 / (int)this.SrednicaRotora, 2.0));
					rr500.B_mm = 700;
					rr500.H_mm = 750;
					rr500.tn_in = this.tn_in;
					rr500.fin_in_pr = this.fin_in_pr;
					rr500.tw_in = this.tw_in;
					rr500.fiw_in_pr = this.fiw_in_pr;
					// Runs the full single-wheel path on the 500 mm table, including the range
					// checks, so scaled flows outside that table's Vmin..Vmax throw here. The new
					// object keeps wspolczynnik at 1.0.
					int result = rr500.iOblicz();
					this._dPn = rr500.dPn;
					this._dPw = rr500.dPw;
					this._idRR = rr500.idRR;
					this._tn_out = rr500.tn_out;
					this._fin_out_pr = rr500.fin_out_pr;
					this._tw_out = rr500.tw_out;
					this._fiw_out_pr = rr500.fiw_out_pr;
					this._rMasa_kg = this.rObliczMase();
					this._skod = this.sWyznaczKod();
					this.eta_n_dry = rr500.eta_n_dry;
					this.eta_n_wet = rr500.eta_n_wet;
					this.eta_w_dry = rr500.eta_w_dry;
					this.eta_w_wet = rr500.eta_w_wet;
					return result;
				}
				// Order matters here. iCzytajID supplies the limits checked next and the id
				// rObliczTemp2 needs. rObliczTemp2 also sets dPn, dPw, the efficiencies and the
				// outlet humidities as side effects.
				this.iCzytajID();
				this.iWeryfikujDane();
				this._tn_out = this.rObliczTemp2(this.tn_in, ref moc_kW_, ref sprawnosc_, TypObliczen.PunktPracy);
				this._rMasa_kg = this.rObliczMase();
				this._skod = this.sWyznaczKod();
			}
			catch (Exception ex2)
			{
				throw ex2;
			}
			return 0;
		}

		/// <summary>
		/// Returns the supply outlet temperature at inlet _tn and puts power and dry efficiency
		/// into the ref arguments. PunktPracy mode also stores pressure drops, efficiencies and
		/// outlet states on the object. Other modes leave those unchanged, apart from the temporary
		/// eta_n_dry change that is restored.
		/// </summary>
		private double rObliczTemp2(double _tn, ref double moc_kW_, ref double Sprawnosc_, TypObliczen _TypObliczen)
		{
			// Without a table id it returns 0 and leaves both ref arguments as they were.
			if (this._idRR <= 0)
			{
				return 0.0;
			}
			double[,] etaDry = new double[6, 7];
			double[,] etaWet = new double[6, 7];
			double[,] etaWDry = new double[6, 7];
			double[,] etaWWet = new double[6, 7];
			// Vw/Vn must lie in 0.67..1.5, both ends included.
			double ratio = (double)this.Vw / this.Vn;
			if (ratio > 1.5 || ratio < 0.67)
			{
				throw new Exception("Air volume ratio out of range/Przekroczony dopuszczalny stosunek Vn/Vw");
			}
			if (_TypObliczen == TypObliczen.PunktPracy)
			{
				this.tn_in = _tn;
				// Temperatures are truncated to int for the lookup, so −5.7 becomes −5.
				this._dPn = this.iObliczSpadek(this.Vn, (int)this.tn_in);
				this._dPw = this.iObliczSpadek(this.Vw, (int)this.tw_in);
			}
			SqliteConnection conn;
			try
			{
				conn = cCPdm.Conn();
			}
			catch (Exception ex)
			{
				throw ex;
			}
			string cmdText = "";
			SqliteCommand cmd = new SqliteCommand(cmdText, conn);
			cmdText = "select max(tw) as max_tw from dane_RR where idRR = @idRR";
			// If the table's highest tw is at or below the input, the search value is set 0.1 under that
			// maximum. The "tw > @param" query in step 7 then still finds a row, the maximum
			// itself.
			double twSearch = this.tw_in;
			cmd.CommandText = cmdText;
			cmd.Parameters.Clear();
			cmd.Parameters.AddWithValue("@idRR", this._idRR);
			try
			{
				SqliteDataReader reader = cmd.ExecuteReader();
				if (reader.Read())
				{
					double maxTw = (double)reader["max_tw"];
					if (maxTw <= this.tw_in)
					{
						twSearch = maxTw - 0.1;
					}
					else
					{
						twSearch = this.tw_in;
					}
					reader.Close();
				}
				else
				{
					throw new Exception("Database error (no data for exchanger)/Brak danych dla wymiennika");
				}
			}
			catch
			{
			}
			cmdText = "select max(tn) as max_tn from dane_RR where idRR = @idRR";
			// Same clamp for tn, and it also applies when the input equals the table maximum,
			// because step 9 needs a strictly greater value.
			double tnSearch = this.tn_in;
			cmd.CommandText = cmdText;
			cmd.Parameters.Clear();
			cmd.Parameters.AddWithValue("@idRR", this._idRR);
			try
			{
				SqliteDataReader reader = cmd.ExecuteReader();
				if (reader.Read())
				{
					double maxTn = (double)reader["max_tn"];
					if (maxTn <= this.tn_in)
					{
						tnSearch = maxTn - 0.1;
					}
					else
					{
						tnSearch = this.tn_in;
					}
					reader.Close();
				}
				else
				{
					throw new Exception("Database error (no data for exchanger)/Brak danych dla wymiennika");
				}
			}
			catch
			{
			}
			// Ten queries bracket each of the five inputs (Vn, ratio, fi_w, tw, tn) with the
			// nearest tabulated values below and above. After each pair, the nearer value is
			// swapped into the slot ending in 1; on a tie the lower value stays there.
			int vn1 = 0;
			int vn2 = 0;
			double r1 = 1.0;
			double r2 = 1.0;
			double fiw1 = 40.0;
			double fiw2 = 60.0;
			double tw1 = 30.0;
			double tw2 = 40.0;
			double tn1 = -19.0;
			double tn2 = -15.0;
			for (int step = 0; step < 10; step++)
			{
				cmd.Parameters.Clear();
				cmd.Parameters.AddWithValue("@idRR", this._idRR);
				switch (step)
				{
				case 0:
					// Vn uses a strict lower bound and an inclusive upper one, unlike the other
					// four. An input at or below the smallest tabulated Vn therefore finds no row
					// and throws at step 0.
					cmdText = "select Vn from dane_RR where idRR = @idRR and Vn<@param order by Vn desc limit 1";
					cmd.Parameters.AddWithValue("@param", this.Vn);
					break;
				case 1:
					cmdText = "select Vn from dane_RR where idRR = @idRR and Vn>=@param order by Vn limit 1";
					cmd.Parameters.AddWithValue("@param", this.Vn);
					break;
				case 2:
					cmdText = "select r from dane_RR where idRR = @idRR and r<=@param order by r desc limit 1";
					cmd.Parameters.AddWithValue("@param", ratio);
					break;
				case 3:
					cmdText = "select r from dane_RR where idRR = @idRR and r>@param order by r limit 1";
					cmd.Parameters.AddWithValue("@param", ratio);
					break;
				case 4:
					cmdText = "select fi_w from dane_RR where idRR = @idRR and fi_w<=@param order by fi_w desc limit 1";
					cmd.Parameters.AddWithValue("@param", this.fiw_in_pr);
					break;
				case 5:
					cmdText = "select fi_w from dane_RR where idRR = @idRR and fi_w>@param order by fi_w limit 1";
					cmd.Parameters.AddWithValue("@param", this.fiw_in_pr);
					break;
				case 6:
					cmdText = "select tw from dane_RR where idRR = @idRR and tw<=@param order by tw desc limit 1";
					cmd.Parameters.AddWithValue("@param", twSearch);
					break;
				case 7:
					cmdText = "select tw from dane_RR where idRR = @idRR and tw>@param order by tw limit 1";
					cmd.Parameters.AddWithValue("@param", twSearch);
					break;
				case 8:
					cmdText = "select tn from dane_RR where idRR = @idRR and tn<=@param order by tn desc limit 1";
					cmd.Parameters.AddWithValue("@param", tnSearch);
					break;
				case 9:
					cmdText = "select tn from dane_RR where idRR = @idRR and tn>@param order by tn limit 1";
					cmd.Parameters.AddWithValue("@param", tnSearch);
					break;
				}
				cmd.CommandText = cmdText;
				try
				{
					SqliteDataReader reader = cmd.ExecuteReader();
					// Any step with no row throws. Example: a ratio above every tabulated r fails
					// at step 3, and fiw_in_pr at or above the largest fi_w fails at step 5.
					if (!reader.Read())
					{
						throw new Exception("Brak danych dla i= " + step);
					}
					switch (step)
					{
					case 0:
						vn1 = (int)reader["Vn"];
						break;
					case 1:
					{
						vn2 = (int)reader["Vn"];
						// Example: Vn 1300 with neighbours 1000 and 1500 swaps the two, so vn1 =
						// 1500 and vn2 = 1000.
						if (Math.Abs(vn1 - this.Vn) <= Math.Abs(vn2 - this.Vn))
						{
							break;
						}
						int tmpV = vn1;
						vn1 = vn2;
						vn2 = tmpV;
						break;
					}
					case 2:
						r1 = (double)reader["r"];
						break;
					case 3:
					{
						r2 = (double)reader["r"];
						if (!(Math.Abs(r1 - ratio) > Math.Abs(r2 - ratio)))
						{
							break;
						}
						double tmpR = r1;
						r1 = r2;
						r2 = tmpR;
						break;
					}
					case 4:
						fiw1 = (double)reader["fi_w"];
						break;
					case 5:
					{
						fiw2 = (double)reader["fi_w"];
						if (!(Math.Abs(fiw1 - this.fiw_in_pr) > Math.Abs(fiw2 - this.fiw_in_pr)))
						{
							break;
						}
						double tmpFi = fiw1;
						fiw1 = fiw2;
						fiw2 = tmpFi;
						break;
					}
					case 6:
						tw1 = (double)reader["tw"];
						break;
					case 7:
					{
						tw2 = (double)reader["tw"];
						if (!(Math.Abs(tw1 - this.tw_in) > Math.Abs(tw2 - this.tw_in)))
						{
							break;
						}
						double tmpTw = tw1;
						tw1 = tw2;
						tw2 = tmpTw;
						break;
					}
					case 8:
						tn1 = (double)reader["tn"];
						break;
					case 9:
					{
						tn2 = (double)reader["tn"];
						// The swap compares with tn_in itself, not _tn. In savings mode the
						// bracket therefore stays around the operating-point temperature while the
						// planes are evaluated at the month's value.
						if (!(Math.Abs(tn1 - this.tn_in) > Math.Abs(tn2 - this.tn_in)))
						{
							break;
						}
						double tmpTn = tn1;
						tn1 = tn2;
						tn2 = tmpTn;
						break;
					}
					}
					reader.Close();
				}
				catch (Exception ex2)
				{
					throw ex2;
				}
			}
			// Row 5 is the corner of nearest values. Rows 0–4 each move one coordinate to its
			// farther neighbour. Column 5 holds the constant 1, so six points fix a linear
			// function of five inputs plus an offset.
			for (int j = 0; j < 6; j++)
			{
				switch (j)
				{
				case 0:
					etaDry[j, 0] = vn2;
					etaDry[j, 1] = r1;
					etaDry[j, 2] = tn1;
					etaDry[j, 3] = tw1;
					etaDry[j, 4] = fiw1;
					etaDry[j, 5] = 1.0;
					break;
				case 1:
					etaDry[j, 0] = vn1;
					etaDry[j, 1] = r2;
					etaDry[j, 2] = tn1;
					etaDry[j, 3] = tw1;
					etaDry[j, 4] = fiw1;
					etaDry[j, 5] = 1.0;
					break;
				case 2:
					etaDry[j, 0] = vn1;
					etaDry[j, 1] = r1;
					etaDry[j, 2] = tn2;
					etaDry[j, 3] = tw1;
					etaDry[j, 4] = fiw1;
					etaDry[j, 5] = 1.0;
					break;
				case 3:
					etaDry[j, 0] = vn1;
					etaDry[j, 1] = r1;
					etaDry[j, 2] = tn1;
					etaDry[j, 3] = tw2;
					etaDry[j, 4] = fiw1;
					etaDry[j, 5] = 1.0;
					break;
				case 4:
					etaDry[j, 0] = vn1;
					etaDry[j, 1] = r1;
					etaDry[j, 2] = tn1;
					etaDry[j, 3] = tw1;
					etaDry[j, 4] = fiw2;
					etaDry[j, 5] = 1.0;
					break;
				default:
					etaDry[j, 0] = vn1;
					etaDry[j, 1] = r1;
					etaDry[j, 2] = tn1;
					etaDry[j, 3] = tw1;
					etaDry[j, 4] = fiw1;
					etaDry[j, 5] = 1.0;
					break;
				}
			}
			// Every lookup must match all five coordinates exactly. The ratio is bound as @n.
			cmdText = "select eta_dry, eta_wet, eta_w_dry, eta_w_wet from dane_RR where idRR = @idRR and  Vn = @Vn and r = @n and tn = @tn and tw = @tw and fi_w = @fi_w ";
			cmd.CommandText = cmdText;
			bool retried = false;
			int row = 0;
			while (row < 6)
			{
				cmd.Parameters.Clear();
				cmd.Parameters.AddWithValue("@idRR", this._idRR);
				cmd.Parameters.AddWithValue("@Vn", etaDry[row, 0]);
				cmd.Parameters.AddWithValue("@n", etaDry[row, 1]);
				cmd.Parameters.AddWithValue("@tn", etaDry[row, 2]);
				cmd.Parameters.AddWithValue("@tw", etaDry[row, 3]);
				cmd.Parameters.AddWithValue("@fi_w", etaDry[row, 4]);
				// The coordinates are copied before the read, so the four matrices stay identical
				// even after a retry changes a row.
				for (int col = 0; col < 6; col++)
				{
					etaWet[row, col] = etaDry[row, col];
					etaWDry[row, col] = etaDry[row, col];
					etaWWet[row, col] = etaDry[row, col];
				}
				try
				{
					SqliteDataReader reader = cmd.ExecuteReader();
					if (reader.Read())
					{
						retried = false;
						etaDry[row, 6] = (double)reader["eta_dry"];
						etaWet[row, 6] = (double)reader["eta_wet"];
						etaWDry[row, 6] = (double)reader["eta_w_dry"];
						etaWWet[row, 6] = (double)reader["eta_w_wet"];
					}
					else
					{
						// A missing row is tried once more with Vn moved to vn2. Rows 1 and 5 also move
						// r to r2. A second miss for the same row, or any miss on row 0, throws. A
						// successful read clears the flag, so each row gets at most one retry.
						if (retried)
						{
							throw new Exception("Database error (no data for exchanger)/Brak danych dla określonych parametrów");
						}
						if (row == 1 || row == 5)
						{
							etaDry[row, 0] = vn2;
							etaDry[row, 1] = r2;
							retried = true;
							reader.Close();
							continue;
						}
						if (row == 2 || row == 3 || row == 4)
						{
							etaDry[row, 0] = vn2;
							etaDry[row, 1] = r1;
							retried = true;
							reader.Close();
							continue;
						}
						throw new Exception("Database error (no data for exchanger)/Brak danych dla określonych parametrów");
					}
					reader.Close();
				}
				catch (Exception ex3)
				{
					throw ex3;
				}
				row++;
			}
			double[,] solDry = new double[6, 7];
			double[,] solWet = new double[6, 7];
			double[,] solWDry = new double[6, 7];
			double[,] solWWet = new double[6, 7];
			double correction = 0.0;
			// Only the 250 mm width gets an additive correction of 0.0375 × |tn_in − tw_in| +
			// 1.25, clamped to 2..3.5. Example: a difference of 40 gives 2.75, and 20 or less
			// gives 2.
			if (this.SzerokoscRotora == eRRSzerokosciRotora._250mm)
			{
				double dT = Math.Abs(this.tn_in - this.tw_in);
				double slope = 0.0375;
				double offset = 3.5 - slope * 60.0;
				correction = slope * dT + offset;
				if (correction > 3.5)
				{
					correction = 3.5;
				}
				else if (correction < 2.0)
				{
					correction = 2.0;
				}
			}
			try
			{
				// Each 6×7 augmented matrix goes to Gauss_Jordan, and column 6 of each result is
				// read as the six coefficients. Any exception is rethrown with the
				// calculation-error message.
				solDry = Matematyka.Gauss_Jordan(etaDry, etaDry.GetLength(0));
				solWet = Matematyka.Gauss_Jordan(etaWet, etaWet.GetLength(0));
				solWDry = Matematyka.Gauss_Jordan(etaWDry, etaWDry.GetLength(0));
				solWWet = Matematyka.Gauss_Jordan(etaWWet, etaWWet.GetLength(0));
			}
			catch (Exception ex4)
			{
				throw new Exception("Calculation error/Błąd obliczeń dla zadanych parametrów: " + ex4.Message);
			}
			double[] coef = new double[6];
			coef[0] = solDry[0, 6];
			coef[1] = solDry[1, 6];
			coef[2] = solDry[2, 6];
			coef[3] = solDry[3, 6];
			coef[4] = solDry[4, 6];
			coef[5] = solDry[5, 6];
			// All four planes are evaluated at the actual inputs, with the constant term 1 last.
			double[] point = new double[6];
			point[0] = this.Vn;
			point[1] = ratio;
			point[2] = _tn;
			point[3] = this.tw_in;
			point[4] = this.fiw_in_pr;
			point[5] = 1.0;
			double etaDryCalc = correction + Matematyka.Hiperplaszczyzna(coef, point);
			etaDryCalc = wspolczynnik * etaDryCalc;
			if (_TypObliczen == TypObliczen.PunktPracy)
			{
				this.eta_n_dry = etaDryCalc;
			}
			// Applied on every call. In savings mode it also lowers the eta_n_dry kept from the
			// operating-point run, and the next line uses that value for tnOut. In savings mode
			// the kept value is put back once tnOut is computed.
			double etaNDryStored = this.eta_n_dry;
			this.eta_n_dry -= 0.02;
			coef[0] = solWet[0, 6];
			coef[1] = solWet[1, 6];
			coef[2] = solWet[2, 6];
			coef[3] = solWet[3, 6];
			coef[4] = solWet[4, 6];
			coef[5] = solWet[5, 6];
			double etaWetCalc = correction + Matematyka.Hiperplaszczyzna(coef, point);
			// Checked after the 0.02 step. A value above 99 is replaced by 71.63 before the _17
			// adjustment.
			if (this.eta_n_dry > 99.0)
			{
				this.eta_n_dry = 71.63;
			}
			// Below 50 the value is multiplied by 1.1, otherwise by (1.2 − 0.002η). Both give 55
			// at η = 50, and 60 becomes 64.8.
			if (this.RRRozstawLamel == eRRRozstawLamel._17)
			{
				if (this.eta_n_dry < 50.0)
				{
					this.eta_n_dry *= 1.1;
				}
				else
				{
					this.eta_n_dry = (1.2 - 0.002 * this.eta_n_dry) * this.eta_n_dry;
				}
			}
			// Example: _tn −10, tw_in 20 and η 75 give −10 + 0.75 × 30 = 12.5.
			double tnOut = _tn + this.eta_n_dry * (this.tw_in - _tn) / 100.0;
			if (_TypObliczen != TypObliczen.PunktPracy)
			{
				this.eta_n_dry = etaNDryStored;
			}
			coef[0] = solWDry[0, 6];
			coef[1] = solWDry[1, 6];
			coef[2] = solWDry[2, 6];
			coef[3] = solWDry[3, 6];
			coef[4] = solWDry[4, 6];
			coef[5] = solWDry[5, 6];
			double etaWDryCalc = correction + Matematyka.Hiperplaszczyzna(coef, point);
			etaWDryCalc = wspolczynnik * etaWDryCalc;
			// A value above 99 falls back to eta_n_dry × Vn/Vw, so 80 with 1100/1000 gives 88. If
			// that still exceeds 99, eta_n_dry is used as is.
			if (etaWDryCalc > 99.0)
			{
				etaWDryCalc = this.eta_n_dry * this.Vn / this.Vw;
			}
			if (etaWDryCalc > 99.0)
			{
				etaWDryCalc = this.eta_n_dry;
			}
			coef[0] = solWWet[0, 6];
			coef[1] = solWWet[1, 6];
			coef[2] = solWWet[2, 6];
			coef[3] = solWWet[3, 6];
			coef[4] = solWWet[4, 6];
			coef[5] = solWWet[5, 6];
			double etaWWetCalc = correction + Matematyka.Hiperplaszczyzna(coef, point);
			// Everything in this block runs only in operating-point mode. In savings mode no
			// efficiency or outlet field changes.
			if (_TypObliczen == TypObliczen.PunktPracy)
			{
				if (this.MaterialRotora == eRRMaterialRotora.Higroskopijny)
				{
					this.eta_n_wet = etaWetCalc;
				}
				else
				{
					this.eta_n_wet = etaWetCalc;
				}
				// For _17 the wet values are multiplied by 1.3 below 50, or by (1.6 − 0.006η) from
				// 50 up. Both give 65 at η = 50.
				if (this.RRRozstawLamel == eRRRozstawLamel._17)
				{
					if (this.eta_n_wet < 50.0)
					{
						this.eta_n_wet *= 1.3;
					}
					else
					{
						this.eta_n_wet = (-0.006 * this.eta_n_wet + 1.6) * this.eta_n_wet;
					}
				}
				// Metaliczny compresses values above 15. Example: 58 becomes 15 + 4.14 − 2.14 =
				// 17.
				if (this.MaterialRotora == eRRMaterialRotora.Metaliczny && this.eta_n_wet > 15.0)
				{
					this.eta_n_wet = 15.0 + 5.0 * this.eta_n_wet / 70.0 - 2.142857142857143;
				}
				this.eta_w_dry = etaWDryCalc;
				if (this.RRRozstawLamel == eRRRozstawLamel._17)
				{
					if (this.eta_w_dry < 50.0)
					{
						this.eta_w_dry *= 1.1;
					}
					else
					{
						this.eta_w_dry = (1.2 - 0.002 * this.eta_w_dry) * this.eta_w_dry;
					}
				}
				// Exhaust wet efficiency applies only while rTemp_min of the exhaust moisture is
				// above tn_in. Otherwise it is 0, and the exhaust keeps its moisture.
				if (cPowietrze.rTemp_min(this.fi_w_gkg) > this.tn_in)
				{
					this.eta_w_wet = etaWWetCalc;
				}
				else
				{
					this.eta_w_wet = 0.0;
				}
				if (this.RRRozstawLamel == eRRRozstawLamel._17)
				{
					if (this.eta_w_wet < 50.0)
					{
						this.eta_w_wet *= 1.3;
					}
					else
					{
						this.eta_w_wet = (-0.006 * this.eta_w_wet + 1.6) * this.eta_w_wet;
					}
				}
				if (this.MaterialRotora == eRRMaterialRotora.Metaliczny && this.eta_w_wet > 30.0)
				{
					// The same compression as on the supply side, around 30. Example: 58 becomes
					// 32.
					this.eta_w_wet = 30.0 + 5.0 * this.eta_w_wet / 70.0 - 2.142857142857143;
				}
				this._tn_out = tnOut;
				// Recomputes tnOut from the same eta_n_dry, so the returned value equals the
				// stored _tn_out.
				tnOut = _tn + this.eta_n_dry * (this.tw_in - _tn) / 100.0;
				this._tw_out = this.tw_in + this.eta_w_dry * (_tn - this.tw_in) / 100.0;
				this.rMocDry_kW = 1.2 * this.Vn * (this._tn_out - this.tn_in) / 3600.0;
				// Outlet moisture moves toward the other stream's inlet moisture by the wet
				// efficiency.
				double xnOut = this.fi_n_gkg + this.eta_n_wet * (this.fi_w_gkg - this.fi_n_gkg) / 100.0;
				double xwOut = this.fi_w_gkg + this.eta_w_wet * (this.fi_n_gkg - this.fi_w_gkg) / 100.0;
				this._fin_out_pr = cPowietrze.rgkg2pr(xnOut, this._tn_out);
				// When an outlet temperature equals its inlet, the inlet relative humidity is kept
				// instead of being recomputed.
				if (this.tn_in == this._tn_out)
				{
					this._fin_out_pr = this.fin_in_pr;
				}
				this._fiw_out_pr = cPowietrze.rgkg2pr(xwOut, this._tw_out);
				if (this.tw_in == this._tw_out)
				{
					this._fiw_out_pr = this.fiw_in_pr;
				}
			}
			conn.Close();
			// Power comes from tnOut, using the efficiency after the 0.02 step and the
			// adjustments.
			moc_kW_ = 1.2 * this.Vn * (tnOut - _tn) / 3600.0;
			// Sprawnosc_ is the plane value with correction and wspolczynnik, before the 0.02
			// step, the 99 cap and the _17 adjustment.
			Sprawnosc_ = etaDryCalc;
			return tnOut;
		}

		/// <summary>
		/// Estimates mass as rotor plus casing, using D_mm, B_mm, H_mm, width and lamel spacing.
		/// SrednicaRotora plays no part, and the 250 mm width scales the sum by 1.2.
		/// </summary>
		private double rObliczMase()
		{
			double radius = this.D_mm / 2000.0;
			double hubRadius = 0.075;
			double pitch = 0.0019;
			// The pitch is 0.0001 times the spacing enum's integer value. It replaces the starting
			// 0.0019.
			pitch = 0.0001 * (int)this.RRRozstawLamel;
			// The strip length fills the ring between the hub and the rim. Example: D_mm 1000 with
			// pitch 0.0019 gives π × (0.25 − 0.005625) / 0.0019 ≈ 404 m, and the corrugated strip
			// is 1.455 times that.
			double flatLength = Math.PI * (Math.Pow(radius, 2.0) - Math.Pow(hubRadius, 2.0)) / pitch;
			double corrugatedLength = 1.455 * flatLength;
			double width = 0.2;
			switch (this.SzerokoscRotora)
			{
			case eRRSzerokosciRotora._200mm:
				width = 0.2;
				break;
			case eRRSzerokosciRotora._250mm:
				width = 0.25;
				break;
			}
			double flatWidth = width - 0.004;
			double flatThickness = 5.5E-05;
			double corrugatedThickness = 5.5E-05;
			double flatMass = 2700.0 * flatWidth * flatThickness * flatLength;
			double corrugatedMass = 2700.0 * width * corrugatedThickness * corrugatedLength;
			// The rim strip is the circumference plus 0.05, at 0.001 thickness.
			double rimMass = (6.283185307179586 * radius + 0.05) * flatWidth * 0.001 * 2700.0;
			// Fixed parts step with the rotor diameter at 1.1 and 1.7 (in the units of radius);
			// part4 grows with strip length.
			double part1 = 1.1;
			if (2.0 * radius > 1.7)
			{
				part1 = 3.75;
			}
			double part2 = 1.2;
			if (2.0 * radius < 1.101)
			{
				part2 = 0.55;
			}
			else if (2.0 * radius < 1.701)
			{
				part2 = 0.85;
			}
			double part3 = 1.62;
			if (2.0 * radius < 1.101)
			{
				part3 = 1.62;
			}
			else if (2.0 * radius < 1.701)
			{
				part3 = 1.56;
			}
			else
			{
				part3 = 11.6;
			}
			double part4 = 0.002577 * flatLength * 2.0;
			double part5 = 0.5;
			double rotorMass = flatMass + corrugatedMass + rimMass + part1 + part2 + part3 + part4 + part5;
			// Two plates of the housing outline plus 98 on each side, minus a circular opening of
			// D_mm − 40. Example: 700×750 with D_mm 500 gives 21.25 − 5.22 ≈ 16.03.
			double platesMass = (double)(this.B_mm + 98) * (this.H_mm + 98) / 1E+06 * 0.002 * 7850.0 * 2.0 - Math.Pow((this.D_mm - 40) / 1000.0, 2.0) * 3.14 / 4.0 * 0.002 * 7850.0 * 2.0;
			// Reduces to B_mm / 1000 × 9.11, so 700 gives about 6.38.
			double profilesMass = (double)this.B_mm / 1000 * 1.5 * 2.65 * 2.0 + (double)this.B_mm / 1000 * 0.58 * 2.0;
			double casingPart1 = 13.64;
			if (this.D_mm > 1399)
			{
				casingPart1 = 22.87;
			}
			double casingPart2 = 10.4;
			if (this.D_mm < 1101)
			{
				casingPart2 = 7.0;
			}
			else if (this.D_mm < 1801)
			{
				casingPart2 = 8.5;
			}
			// The casing terms step with D_mm: casingPart1 rises above 1399, casingPart2 at 1101
			// and 1801, and casingPart3's extra term doubles from 1100 up.
			double casingPart3 = 8.14 * this.D_mm / 1000.0 * 0.08 * 1.12;
			if (this.D_mm < 1100)
			{
				casingPart3 += 0.12566370614359174 * this.D_mm / 1000.0 * 1.12;
			}
			else if (this.D_mm < 1800)
			{
				casingPart3 += 0.25132741228718347 * this.D_mm / 1000.0 * 1.12;
			}
			else
			{
				casingPart3 += 0.25132741228718347 * this.D_mm / 1000.0 * 1.12;
			}
			double casingMass = platesMass + profilesMass + casingPart1 + casingPart2 + casingPart3;
			double factor = 1.0;
			if (this.SzerokoscRotora == eRRSzerokosciRotora._250mm)
			{
				factor = 1.2;
			}
			// The 250 mm width scales rotor and casing alike by 1.2.
			double total = factor * (rotorMass + casingMass);
			return total;
		}
	}
}
