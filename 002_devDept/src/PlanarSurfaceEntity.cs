using System;
using System.Collections.Generic;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using devDept.Geometry;

/// <summary>
/// <b>Completes</b> entity with following parameters:<br />
/// PlanarSurfaceOriginPointDE - DE pointer to point on plane<br />
/// NormZdirectionOfPlanarSurf - DE pointer to vector showing axis Z of plane<br />
/// NormXdirecOfPlanarSurf - DE pointer to vector showing axis X of plane<br />
/// </summary>
internal sealed class PlanarSurfaceEntity : IgesEntity
{
    /// <summary>
    /// These hold directory-entry pointers to the child records, not indices into the entity list.
    /// </summary>
    int originPointer;      // PlanarSurfaceOriginPointDE
    int normalPointer;      // NormZdirectionOfPlanarSurf
    int xAxisPointer;       // NormXdirecOfPlanarSurf

    // When creating an IGES file a PlanarSurf is created with these data.
    Plane plane;

    /// <summary>
    /// Instantiates this IGES entity.
    /// </summary>
    public PlanarSurfaceEntity(PlanarSurf srf)
        : base(StringLookup.fiz(1484092852), devDept.Velsadex.Entities.colorMethodType.byEntity, 0, System.Drawing.Color.Black)
    {
        this.plane = srf.Plane;

        // Type 190 with form 1 means the X axis is also written, so readers take the three-pointer
        // layout.
        this.eru = 190;
        this.erv = "PlanarSurf";
        this.esa = 1;
    }

    internal PlanarSurfaceEntity(int id, int defColor)
        : base(id, 0, 0, 0, true, false, defColor)
    {
    }

    /// <summary>
    /// Each child takes the current pointer value before AssignSequenceNumber advances it, so the stored pointers
    /// match the order the children are added: origin, normal, X axis.
    /// </summary>
    public override void AssignIds(ref int a)
    {
        IgesEntity p1 = new Point2(this.plane.Origin, devDept.Velsadex.Entities.colorMethodType.byEntity, 0, System.Drawing.Color.Black);
        this.originPointer = a;
        p1.AssignSequenceNumber(ref a);
        // The origin point takes the status of a child entity, as the children of a face or a
        // composite curve do; its parameters stay the plane's origin.
        p1.esg(StringLookup.fiz(1484013241));

        ery.Add(p1);

        IgesEntity p2 = new DirectionEntity(this.plane.AxisZ);
        this.normalPointer = a;
        p2.AssignSequenceNumber(ref a);
        ery.Add(p2);

        IgesEntity p3 = new DirectionEntity(this.plane.AxisX);
        this.xAxisPointer = a;
        p3.AssignSequenceNumber(ref a);
        ery.Add(p3);
    }

    public override void WriteParameters(Dictionary<String, int> p1)
    {
        base.WriteParameters(p1);

        AddParameter(this.originPointer, ',');
        AddParameter(this.normalPointer, ',');
        // The last parameter ends with ';', which closes the parameter record.
        AddParameter(this.xAxisPointer, ';');
    }

    internal override void ReadParameters(String parameters, List<IgesEntity> p2)
    {
        String[] param = IgesEntity.SplitParameters(parameters);

        this.originPointer = ReadIGES.ParseIntegerField(param[1]);
        ResolvePointer(this.originPointer, p2);

        this.normalPointer = ReadIGES.ParseIntegerField(param[2]);

        // Only form 1 carries an X axis; with any other form the pointer stays 0 and GetPlane
        // builds the plane from the normal alone.
        if (esa == 1)
            this.xAxisPointer = ReadIGES.ParseIntegerField(param[3]);
    }

    public PlanarSurf ToPlanarSurface(List<IgesEntity> list, devDept.Velsadex.Entities.ICurve[] p1)
    {
        devDept.Geometry.Plane p;
        p = this.GetPlane(list);
        return new PlanarSurf(p.Origin, p.AxisZ, p.AxisX, this.ern);
    }

    public devDept.Velsadex.Entities.Surface ToSurface(List<IgesEntity> list, devDept.Velsadex.Entities.ICurve[] p1)
    {
        devDept.Geometry.Plane p;
        p = this.GetPlane(list);
        devDept.Velsadex.Entities.Region p3 = new devDept.Velsadex.Entities.Region(p1, p, true);
        return p3.ConvertToSurface();
    }

    private Plane GetPlane(List<IgesEntity> list)
    {
        // A directory pointer is odd (1, 3, 5...), so halving it gives the list index: pointer 5
        // maps to entry 2.
        Point2 p1 = (Point2)list[this.originPointer / 2];
        DirectionEntity v1 = (DirectionEntity)list[this.normalPointer / 2];
        DirectionEntity v2;
        devDept.Geometry.Plane p;

        if (esa == 1)
        {
            v2 = (DirectionEntity)list[this.xAxisPointer / 2];
            // The plane is built from the X axis and X cross Z, so its normal follows from those
            // two axes rather than from the stored normal directly.
            p = new devDept.Geometry.Plane(p1.bga(), v2.direction, devDept.Geometry.Vector3D.Cross(v1.direction, v2.direction));
        }
        else
        {
            p = new devDept.Geometry.Plane(p1.bga(), v1.direction);
        }

        return p;
    }
}
