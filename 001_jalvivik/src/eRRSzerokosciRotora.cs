using System.Windows.Forms.Design;
using System.ComponentModel.Design;

namespace jalvivik
{
	/// <summary>
	/// Unlike the other size enums, the values are 1 and 2, not the numbers in the names.
	/// </summary>
	public enum eRRSzerokosciRotora
	{
		_200mm = 1,
		_250mm = 2
	}
}
