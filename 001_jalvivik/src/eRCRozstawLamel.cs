/*
 * Each value is the number in its name without the underscore, which is ten times the figure, e.g.
 * r3_5mm is 35.
 */
using System.Windows.Forms.Design;
using System.ComponentModel.Design;

namespace jalvivik
{
	public enum eRCRozstawLamel
	{
		r2_0mm = 20,
		r3_5mm = 35,
		r4_5mm = 45,
		r5_0mm = 50,
		r5_5mm = 55,
		r6_5mm = 65,
		r7_5mm = 75,
		r9_5mm = 95,
		r11_5mm = 115,
		r13_5mm = 135
	}

}
