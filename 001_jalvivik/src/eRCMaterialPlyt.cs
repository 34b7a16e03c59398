/*
 * Lists three plate materials numbered 0 to 2, so casts to int stay fixed.
 */
using System.Windows.Forms.Design;
using System.ComponentModel.Design;

namespace jalvivik
{
	public enum eRCMaterialPlyt
	{
		stal_lakierowana=0,
		stal_ocynkowana=1,
		stal_nierdzewna=2
	}
}
