using System.Windows.Forms.Design;
using System.ComponentModel.Design;

namespace jalvivik
{
	/// <summary>
	/// poziomy has no initializer, so it follows pionowy with the value 1.
	/// </summary>
	public enum eRRPodzialWymiennika
	{
		pionowy = 0,
		poziomy
	}
}
