/*
 * Parses an IGES view entity's parameter record. It reads an integer field and a number field and
 * discards both, then resolves up to six nonzero entity pointers against the given entity list.
 */
using devDept.Velsadex.Translators;
using devDept.Geometry;
using System.Collections.Generic;

internal sealed class IgesViewEntity : IgesEntity
{
  internal IgesViewEntity(int a, int b, int c, int d, bool e, bool g, int i)
    : base(a, b, c, d, e, g, i)
  {
    this.erv = "Velsadex 10.0";
  }

  internal override void ReadFromIges(string a, List<IgesEntity> b)
  {
    string[] strArray = IgesEntity.SplitParameters(a);
    ReadIGES.ParseIntegerField(strArray[1]);
    Utility.DoubleParse(strArray[2]);
    // Fields 3 to 8 hold the pointers, so the record needs at least nine parameters. Empty or zero
    // fields are skipped.
    for (int index = 0; index < 6; ++index)
    {
      string s = strArray[index + 3];
      if (!string.IsNullOrEmpty(s))
      {
        int kqw2 = ReadIGES.ParseIntegerField(s);
        if (kqw2 != 0)
          this.ResolvePointer(kqw2, b);
      }
    }
  }
}
