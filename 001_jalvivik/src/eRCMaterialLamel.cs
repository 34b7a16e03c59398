/*
 * Lists two materials with fixed values 0 and 1, stable when cast to int.
 */
using System.Windows.Forms.Design;
using System.ComponentModel.Design;

namespace jalvivik
{
	public enum eRCMaterialLamel
	{
		Aluminium = 0,
		Epoxy = 1
	}
}
