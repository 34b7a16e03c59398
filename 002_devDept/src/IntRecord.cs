/*
 * A growable list of ints that adds only a parameterless constructor.
 */
using devDept.Velsadex;
using devDept.Velsadex.Translators;

internal sealed class IntRecord : GrowableList<int> {
	public IntRecord() { }
}
