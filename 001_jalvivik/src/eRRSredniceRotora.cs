/*
 * Each value equals the number in its name, running from 300 to 2500. Casting to int gives that
 * figure directly, and the leading underscore is needed because identifiers cannot start with a
 * digit.
 */
using System.Windows.Forms.Design;
using System.ComponentModel.Design;

namespace jalvivik
{
	public enum eRRSredniceRotora
	{
		_300mm = 300,
		_400mm = 400,
		_500mm = 500,
		_550mm = 550,
		_600mm = 600,
		_650mm = 650,
		_700mm = 700,
		_800mm = 800,
		_850mm = 850,
		_900mm = 900,
		_1000mm = 1000,
		_1100mm = 1100,
		_1200mm = 1200,
		_1250mm = 1250,
		_1300mm = 1300,
		_1400mm = 1400,
		_1500mm = 1500,
		_1600mm = 1600,
		_1650mm = 1650,
		_1700mm = 1700,
		_1800mm = 1800,
		_1900mm = 1900,
		_2000mm = 2000,
		_2100mm = 2100,
		_2200mm = 2200,
		_2300mm = 2300,
		_2400mm = 2400,
		_2500mm = 2500
	}
}
