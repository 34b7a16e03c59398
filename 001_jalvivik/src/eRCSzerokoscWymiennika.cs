/*
 * Each value equals the number in its name. r310mm is declared before r300mm, but Enum.GetValues
 * returns members sorted by value, so r300mm comes first there.
 */
using System.Windows.Forms.Design;
using System.ComponentModel.Design;


namespace jalvivik
{
	public enum eRCSzerokoscWymiennika
	{
		r200mm = 200,
		r210mm = 210,
		r310mm = 310,
		r300mm = 300,
		r400mm = 400,
		r410mm = 410,
		r450mm = 450,
		r500mm = 500,
		r510mm = 510,
		r550mm = 550,
		r600mm = 600,
		r610mm = 610,
		r650mm = 650,
		r700mm = 700,
		r710mm = 710,
		r750mm = 750,
		r800mm = 800,
		r810mm = 810,
		r850mm = 850,
		r1000mm = 1000,
		r1100mm = 1100,
		r1300mm = 1300,
		r1500mm = 1500,
		r1700mm = 1700,
		r1950mm = 1950,
		r2250mm = 2250,
		r2550mm = 2550,
		r3000mm = 3000,
		r3400mm = 3400
	}
}
