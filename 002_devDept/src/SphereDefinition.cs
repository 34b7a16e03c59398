/*
 * Converts between a SphericalSurf and IGES entity type 196. For export, the first constructor
 * copies plane and radius. AddSubEntities then emits the origin point and the Z and X axis
 * directions, recording the counter value before each AssignIndex. WriteFields writes location,
 * radius, axis and reference direction in that order. For import, ReadFields parses those pointers
 * and CreateSurface turns them into a sphere.
 */
using System.Collections.Generic;
using System.Drawing;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using devDept.Geometry;

sealed class SphereDefinition : IgesEntity {
	int _geoSurfaceLocationIndex;
	int _geoSurfaceExtDirIndex;
	int _geoSurfaceMajRadIndex;

	double _geoSurfaceRadius;

	Plane _geoSurfacePlane;

	public SphereDefinition(SphericalSurf sf) : base(StringLookup.Get(1484092852),colorMethodType.byEntity,0,Color.Black) {
		_geoSurfacePlane=sf.Plane;

		_geoSurfaceRadius=sf.Radius;

		EntityType=196;
		Label=StringLookup.Get(1484014926);
		FormNumber=1;
	}

	internal SphereDefinition(int length,int offset) : base(length,0,0,0,true,false,offset) {}

	public override void AddSubEntities(ref int count_) {
		IgesEntity location=new Point2(_geoSurfacePlane.Origin);

		// The index is recorded before AssignIndex advances count_, so it names this sub-entity.
		_geoSurfaceLocationIndex=count_;
		location.AssignIndex(ref count_);

		SubEntities.Add(location);

		IgesEntity axis=new DirectionEntity(_geoSurfacePlane.AxisZ);

		_geoSurfaceExtDirIndex=count_;
		axis.AssignIndex(ref count_);

		SubEntities.Add(axis);

		IgesEntity refDir=new DirectionEntity(_geoSurfacePlane.AxisX);

		_geoSurfaceMajRadIndex=count_;
		refDir.AssignIndex(ref count_);

		SubEntities.Add(refDir);
	}

	public override void WriteFields(Dictionary<string,int> indexes_) {
		base.WriteFields(indexes_);

		WriteParameter(_geoSurfaceLocationIndex,',');

		WriteParameter(_geoSurfaceRadius,',');

		WriteParameter(_geoSurfaceExtDirIndex,',');

		WriteParameter(_geoSurfaceMajRadIndex,';');
	}

	internal override void ReadFields(string line_,List<IgesEntity> bodyIntegerPointers_) {
		string[] v;
		v=IgesEntity.SplitParameters(line_);

		// v[0] is skipped; fields 1..4 follow the order WriteFields uses, and only form 1 reads
		// the two direction pointers.
		_geoSurfaceLocationIndex=ReadIGES.ParseIntegerField(v[1]);

		// Only the location pointer is passed to ResolvePointer here.
		ResolvePointer(_geoSurfaceLocationIndex,bodyIntegerPointers_);

		_geoSurfaceRadius=devDept.Geometry.Utility.DoubleParse(v[2]);

		if(FormNumber==1) {
			_geoSurfaceExtDirIndex=ReadIGES.ParseIntegerField(v[3]);
			_geoSurfaceMajRadIndex=ReadIGES.ParseIntegerField(v[4]);
		}
	}

	/// <summary>
	/// Returns a new SphericalSurf from this IGES entity.
	/// </summary>
	public AnalyticSurf CreateSurface(List<IgesEntity> bodyIntegerPointers_,ICurve[] trimmingCurves_) {
		// Stored indices are halved to find the list position, so pointer 7 reads element 3.
		Point2 location=(Point2)bodyIntegerPointers_[_geoSurfaceLocationIndex/2];

		if(FormNumber==1) {
			DirectionEntity extDir=(DirectionEntity)bodyIntegerPointers_[_geoSurfaceExtDirIndex/2];

			DirectionEntity correctionVector=(DirectionEntity)bodyIntegerPointers_[_geoSurfaceMajRadIndex/2];

			return new SphericalSurf(location.GetPoint(),extDir.direction,correctionVector.direction,_geoSurfaceRadius,Accuracy);
		}

		// Form 0 uses the default axis and reference direction.
		return new SphericalSurf(location.GetPoint(),Vector3D.AxisZ,Vector3D.AxisX,_geoSurfaceRadius,Accuracy);
	}
}
