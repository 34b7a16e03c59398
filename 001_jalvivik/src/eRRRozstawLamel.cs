using System.Windows.Forms.Design;
using System.ComponentModel.Design;

namespace jalvivik
{
	/// <summary>
	/// The leading underscore is needed because an identifier cannot start with a digit. Each value
	/// equals the number in its name.
	/// </summary>
	public enum eRRRozstawLamel
	{
		_17 = 17,
		_19 = 19
	}

}
