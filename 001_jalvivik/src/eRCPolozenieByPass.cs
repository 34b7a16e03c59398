/*
 * Lists three options, where Brak is 0 and matches the default value.
 */
using System.Windows.Forms.Design;
using System.ComponentModel.Design;

namespace jalvivik
{
	public enum eRCPolozenieByPass
	{
		Brak = 0,
		Lopatki_pionowo=1,
		Lopatki_poziomo = 2
	}
}
