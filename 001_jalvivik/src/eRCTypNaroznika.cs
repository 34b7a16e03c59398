/*
 * Two options numbered 0 and 1, with Profil as the default value.
 */
using System.Windows.Forms.Design;
using System.ComponentModel.Design;

namespace jalvivik
{
	public enum eRCTypNaroznika
	{
		Profil = 0,
		Katownik_aluminiowy = 1
	}
}
