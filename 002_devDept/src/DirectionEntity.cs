/*
 * Holds a 3D direction for IGES output and input. WriteParameters emits X, Y and Z after the base
 * parameters, and ReadParameters rebuilds the vector from the split parameter fields.
 */
using System.Collections.Generic;

internal sealed class DirectionEntity : IgesEntity
{
    public devDept.Geometry.Vector3D direction;

    //Constructor
    public DirectionEntity(devDept.Geometry.Vector3D arrow)
        : base(StringLookup.fiz(1484092852), devDept.Velsadex.Entities.colorMethodType.byEntity, 0, System.Drawing.Color.Black)
    {
        direction = arrow;
        eru = 123;
        erv = StringLookup.fiz(1484020296);
    }

    /// <summary>
    /// direction stays unassigned until ReadParameters sets it.
    /// </summary>
    internal DirectionEntity(int entityIndex, int parameterIndex) : base(entityIndex, 0, 0, 0, true, false, parameterIndex) { }

    public override void WriteParameters(Dictionary<string, int> indexMap)
    {
        base.WriteParameters(indexMap);
        AddParameter(direction.X, ',');
        AddParameter(direction.Y, ',');
        // Commas separate the fields, and the semicolon after Z ends the parameter record.
        AddParameter(direction.Z, ';');
    }

    //IGES Reading
    internal override void ReadParameters(string param, List<IgesEntity> entities)
    {
        string[] data = SplitParameters(param);

        // data[0] is skipped and X, Y and Z come from data[1] to data[3], so fewer than four
        // fields throws IndexOutOfRangeException.
        this.direction = new devDept.Geometry.Vector3D(devDept.Geometry.Utility.DoubleParse(data[1]), devDept.Geometry.Utility.DoubleParse(data[2]), devDept.Geometry.Utility.DoubleParse(data[3]));
    }
}
