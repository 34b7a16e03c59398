/*
 * Converts between a ToroidalSurf and IGES entity type 198. For export, the first constructor
 * copies plane and both radii. AddSubEntities emits the origin point and the Z and X axis
 * directions as sub-entities, recording each index before AssignIndex advances the counter. For
 * import, ReadFields parses pointers and radii, and CreateSurface looks the sub-entities up by
 * halved index to build the torus.
 */
using System.Collections.Generic;
using System.Drawing;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;
using devDept.Geometry;

sealed class TorusDefinition : IgesEntity {
	int _geoSurfaceLocationIndex;
	int _geoSurfaceExtDirIndex;
	int _geoSurfaceMajRadIndex;
	double _geoSurfaceMajRad;
	double _geoSurfaceMinRad;
	Plane _geoSurfacePlane;

	public TorusDefinition(ToroidalSurf sf) : base(StringLookup.Get(1484092852),colorMethodType.byEntity,0,Color.Black) {
		_geoSurfacePlane=sf.Plane;
		_geoSurfaceMajRad=sf.MajorRadius;
		_geoSurfaceMinRad=sf.MinorRadius;

		EntityType=198;
		Label=StringLookup.Get(1484014897);
		FormNumber=1;
	}

	internal TorusDefinition(int length,int offset) : base(length,0,0,0,true,false,offset) {}

	public override void AddSubEntities(ref int count_) {
		IgesEntity location=new Point2(_geoSurfacePlane.Origin);

		// Recording count_ before AssignIndex keeps this index pointing at the entity just added.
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

		WriteParameter(_geoSurfaceExtDirIndex,',');

		// The field order is location, axis, major radius, minor radius, then reference direction;
		// ReadFields reads the same positions.
		WriteParameter(_geoSurfaceMajRad,',');

		WriteParameter(_geoSurfaceMinRad,',');

		WriteParameter(_geoSurfaceMajRadIndex,';');
	}

	internal override void ReadFields(string line_,List<IgesEntity> bodyIntegerPointers_) {
		string[] v;
		v=IgesEntity.SplitParameters(line_);

		_geoSurfaceLocationIndex=ReadIGES.ParseIntegerField(v[1]);

		ResolvePointer(_geoSurfaceLocationIndex,bodyIntegerPointers_);

		// Unlike the reference direction, the axis pointer is read for every form, since
		// CreateSurface needs it in both branches.
		_geoSurfaceExtDirIndex=ReadIGES.ParseIntegerField(v[2]);

		_geoSurfaceMajRad=devDept.Geometry.Utility.DoubleParse(v[3]);

		_geoSurfaceMinRad=devDept.Geometry.Utility.DoubleParse(v[4]);

		if(FormNumber==1) {
			_geoSurfaceMajRadIndex=ReadIGES.ParseIntegerField(v[5]);
		}
	}

	/// <summary>
	/// Returns a new ToroidalSurf from this IGES entity.
	/// </summary>
	public AnalyticSurf CreateSurface(List<IgesEntity> bodyIntegerPointers_,ICurve[] trimmingCurves_) {
		// Halving maps a stored pointer to its list position, so pointer 5 reads element 2.
		Point2 location=(Point2)bodyIntegerPointers_[_geoSurfaceLocationIndex/2];

		DirectionEntity extDir=(DirectionEntity)bodyIntegerPointers_[_geoSurfaceExtDirIndex/2];

		if(FormNumber==1) {
			DirectionEntity correctionVector=(DirectionEntity)bodyIntegerPointers_[_geoSurfaceMajRadIndex/2];

			return (new ToroidalSurf(location.GetPoint(),extDir.direction,correctionVector.direction,_geoSurfaceMajRad,_geoSurfaceMinRad,Accuracy));
		}

		// Form 0 carries no reference direction, so one perpendicular to the axis is taken from a plane.
		Plane axisPlane=new Plane(location.GetPoint(),extDir.direction);

		return (new ToroidalSurf(location.GetPoint(),extDir.direction,axisPlane.AxisX,_geoSurfaceMajRad,_geoSurfaceMinRad,Accuracy));
	}
}
