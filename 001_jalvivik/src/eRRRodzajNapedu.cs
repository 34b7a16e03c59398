using System.Windows.Forms.Design;
using System.ComponentModel.Design;

namespace jalvivik
{
	/// <summary>
	/// Three options numbered 0 to 2, where Brak_napędu is 0 and the default.
	/// </summary>
	public enum eRRRodzajNapedu
	{
		Brak_napędu = 0,
		Tylko_napęd=1,
		Standardowy_napęd_i_sterowanie=2
	}
}
