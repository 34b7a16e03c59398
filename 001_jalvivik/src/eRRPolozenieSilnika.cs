using System.Windows.Forms.Design;
using System.ComponentModel.Design;

namespace jalvivik
{
	/// <summary>
	/// Four positions numbered 0 to 3. Identifiers with Polish letters are valid C# names.
	/// </summary>
	public enum eRRPolozenieSilnika
	{
		na_dole_z_lewej_strony = 0,
		na_dole_z_prawej_strony = 1,
		na_górze_z_lewej_strony = 2,
		na_górze_z_prawej_strony = 3
	}
}
