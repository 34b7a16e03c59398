/*
 * Orders scene entities for drawing by passing each entity's resolved colour, taken from the
 * shared layer list, with both entities to the base comparer.
 */
using System.Collections.Generic;
using System.Drawing;

using devDept.Geometry;
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Graphics;

internal sealed class ColorSortComparer : EntityComparerBase
{
    public ColorSortComparer(Point3D cameraAxis, LayerList layers, IDictionary<string, Material> materials) : base(cameraAxis, layers, materials) { }

    #region IComparer<Entity> Members

    public override int Compare(Entity x, Entity y)
    {
      // A null second argument is passed for both entities, so x and y get their colour the same
      // way before `dee` combines them.
      Color xc = ViewportLayout.GetEntityColor(x, null, this.Layers);
      Color yc = ViewportLayout.GetEntityColor(y, null, this.Layers);

      return this.dee(x, y, xc, yc);
    }

    #endregion
}
