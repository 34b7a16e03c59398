/*
 * Lists five options, where brak is 0 and so is also default(eRCOdkraplacz).
 */
using System.Windows.Forms.Design;
using System.ComponentModel.Design;

namespace jalvivik
{
	public enum eRCOdkraplacz
	{
		brak = 0,
		VL_pionowy_po_lewej = 1,
		VR_pionowy_po_prawej=2,
		HL_poziomy_po_lewej =3,
		HR_poziomy_po_prawej=4,

    }

}
