/*
 * Orders two entities by first resolving each one's display colour from the entity, the layer list
 * and the material table. It then passes both entities and both colours to the base class's dee,
 * which gives the comparison result.
 */
using System.Collections.Generic;
using System.Drawing;
using devDept.Velsadex.Entities;

internal sealed class EntityComparer : EntityComparerBase
{
    public EntityComparer(devDept.Geometry.Point3D viewPoint, devDept.Velsadex.LayerList layers, IDictionary<string, devDept.Graphics.Material> materials) : base(viewPoint, layers, materials)
    {
    }

    public override int Compare(Entity x, Entity y)
    {
        Color xColor = devDept.Velsadex.ViewportLayout.GetEntityColorWithMaterials(x, null, this.Layers, this.Materials);
        Color yColor = devDept.Velsadex.ViewportLayout.GetEntityColorWithMaterials(y, null, this.Layers, this.Materials);
        return this.dee(x, y, xColor, yColor);
    }
}
