/*
 * Internal enum with two calculation kinds, usable only inside this assembly.
 */
namespace jalvivik
{	
	internal enum TypObliczen
	{
		PunktPracy = 0,
		Oszczednosc = 1
	}
}
