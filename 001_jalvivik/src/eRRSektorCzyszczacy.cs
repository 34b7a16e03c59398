using System.Windows.Forms.Design;
using System.ComponentModel.Design;

namespace jalvivik
{
	/// <summary>
	/// Value 0 stands for the no-sector option, which is also default(eRRSektorCzyszczacy). The
	/// other four are numbered 1 to 4.
	/// </summary>
	public enum eRRSektorCzyszczacy
	{
		bez_sektora_czyszczącego = 0,
		przod_prawa_gora = 1,
		przod_lewa_dol = 2,
		tyl_prawa_gora = 3,
		tyl_lewa_dol = 4
		
	}
}
