/*
 * Defines STEP entities for a torus, a vector, a surface of linear extrusion, a surface of
 * revolution and a curve on a surface, each read from a record's value string and later written
 * back out through ReportWriter. The label constructors pass the record to the base class and run
 * ResolveValue once, which splits the string into fields and moves State from STEPTagNotElaborated
 * to STEPTagSemiCompleted. A later ResolveValue call looks the stored labels up in the shared
 * hashtable through FindEntity, and sets solved only when every needed entity is found. The public
 * constructors take ready-built objects and skip parsing. Each Write method writes the referenced
 * entities' lines before its own line, so their returned ids can be formatted into it.
 */
using System;
using System.Globalization;
using System.Collections;
using System.Collections.Generic;
using System.IO;

using devDept.Geometry;

namespace StepTranslator
{
	#region STEP functionality classes

	#region StepTorus

	/// <summary>
	/// STEP definition of torus.
	/// </summary>
	public class StepTorus : StepEntity
	{
		/// <summary>
		/// Label of the axis placement read from the value string; -1 when the field does not
		/// parse, and used only by the second ResolveValue stage.
		/// </summary>
		private int axisPlacementRef;
		internal double MajorRadius;
		internal double MinorRadius;
		internal StepAxis2Placement3D AxisPlacement;

		/// <summary>
		/// When State starts at STEPTagNotElaborated, this call only parses, so the radii and the
		/// placement label are set after construction but AxisPlacement stays null until
		/// ResolveValue runs again with the placement in the table.
		/// </summary>
		internal StepTorus(int label, string type, string val, Hashtable hTable) : base(label, type, val, hTable)
		{
			axisPlacementRef = -1;
			MajorRadius = 0.0;
			MinorRadius = 0.0;
			AxisPlacement = null;

			ResolveValue();
		}

		/// <summary>
		/// Initializes a new StepTorus.
		/// </summary>
		public StepTorus(StepAxis2Placement3D axisplacement, double majorRadi, double minorRadi)
		{
			// Builds a torus for writing only: no label or value string is set and nothing is
			// parsed; AxisPlacement must be non-null before Write is called.
			this.AxisPlacement = axisplacement;
			this.MajorRadius = majorRadi;
			this.MinorRadius = minorRadi;
		}

		/// <summary>
		/// Parses the value string and resolves the referenced axis placement.
		/// </summary>
		internal override void ResolveValue()
		{
			solved = false;
			string tmpStr;
			int index;
			switch(State)
			{
				case ParseState.STEPTagNotElaborated:

					tmpStr = this.valueStr;

					// Drops characters from the front one at a time until the looked-up string no
					// longer occurs anywhere, so everything up to and including the first
					// character of its last occurrence is cut off.
					index = tmpStr.IndexOf(StringLookup.fiz(1484106139));
					while(index > -1)
					{
						tmpStr = tmpStr.Remove(0, 1);
						index = tmpStr.IndexOf(StringLookup.fiz(1484106139));
					}

					// Then removes one character at each place the second looked-up string occurs,
					// repeating until it is gone, so a one-character string is stripped from every
					// position.
					index = tmpStr.IndexOf(StringLookup.fiz(1484106115));
					while(index > -1)
					{
						tmpStr = tmpStr.Remove(index, 1);
						index = tmpStr.IndexOf(StringLookup.fiz(1484106115));
					}

					// --> axis placement reference
					string axisplacementRefStr = string.Empty;

					// Successive cvk calls on the same tmpStr yield the fields in order: placement
					// reference, major radius, minor radius.
					StepTextParser.cvk(ref tmpStr, ref axisplacementRefStr);
					axisplacementRefStr = axisplacementRefStr.Trim();
					// Drops the first character before parsing the number; an empty trimmed field
					// makes Remove throw ArgumentOutOfRangeException.
					axisplacementRefStr = axisplacementRefStr.Remove(0, 1);
					int ref1;

					// A reference that does not parse is stored as -1, which the second stage
					// still passes to FindEntity.
					if(int.TryParse(axisplacementRefStr, out ref1))
					{
						this.axisPlacementRef = ref1;
					}
					else
					{
						this.axisPlacementRef = -1;
					}

					// --> major radius
					string majorRadiStr = string.Empty;
					StepTextParser.cvk(ref tmpStr, ref majorRadiStr);
					majorRadiStr = majorRadiStr.Trim();
					double value;
					// A radius that fails Utility.DoubleTryParse becomes 0 instead of stopping the
					// parse.
					if(Utility.DoubleTryParse(majorRadiStr, out value))
					{
						this.MajorRadius = value;
					}
					else
					{
						this.MajorRadius = 0;
					}

					// --> minor radius
					string minorRadiStr = string.Empty;
					StepTextParser.cvk(ref tmpStr, ref minorRadiStr);
					minorRadiStr = minorRadiStr.Trim();
					double value1;
					if(Utility.DoubleTryParse(minorRadiStr, out value1))
					{
						this.MinorRadius = value1;
					}
					else
					{
						this.MinorRadius = 0;
					}

					solved = false;
					// Only the label is kept here; the placement object is looked up on the next
					// ResolveValue call.
					State = ParseState.STEPTagSemiCompleted;
					break;

				case ParseState.STEPTagSemiCompleted:
					
					// The as cast yields null both for a missing entity and for one of another
					// type; in both cases State stays STEPTagSemiCompleted, so a later call can
					// try again.
					this.AxisPlacement = FindEntity(axisPlacementRef, stepListHTable) as StepAxis2Placement3D;
					if(this.AxisPlacement != null)
					{
						solved = true;
						State = ParseState.STEPTagCompleted;
					}
					break;

				case ParseState.STEPTagCompleted:
					
					// Once completed, further calls only report solved, without parsing or looking
					// up again.
					solved = true;
					break;

				default:
					break;
			}
		}

		/// <summary>
		/// Writes the torus and returns its entity index.
		/// </summary>
		internal int Write()
		{
			int index = 0;
			if(this != null)
			{
				string tmpStr = string.Empty;
				// bsh hands out the torus id and fills tmpStr with the start of its line before
				// the placement is written; the torus line is written only afterwards, so the
				// placement id can go into it.
				index = ReportWriter.bsh(StringLookup.fiz(1484114321), ref tmpStr);
				// Throws NullReferenceException if AxisPlacement was never set, for example after
				// a failed lookup.
				int placement3DId = this.AxisPlacement.WriteAxis2Placement3D();

				string placeStr;
				// Both radii use the invariant culture, so the decimal separator does not follow
				// the machine's locale.
				placeStr = string.Format(StringLookup.fiz(1484112064), placement3DId, this.MajorRadius.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat), this.MinorRadius.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat));
				tmpStr += placeStr;

				ReportWriter.bsm().WriteLine(tmpStr);
			}
			return index;
		}

	}	// END --> Class StepTorus

	#endregion

	#region StepVector

	/// <summary>
	/// STEP definition of vector.
	/// </summary>
	public class StepVector : StepEntity
	{
		/// <summary>
		/// Label of the direction entity; -1 when the field does not parse.
		/// </summary>
		private int directionReference;
		internal double Magnitude;
		public StepDirection orientation;

		internal StepVector(int label, string type, string val, Hashtable hTable) : base(label, type, val, hTable)
		{
			this.directionReference = -1;
			this.Magnitude = 0;
			this.orientation = null;

			ResolveValue();
		}

		/// <summary>
		/// Builds a vector from values for writing; the ref parameters are only read, and no label
		/// or value string is set.
		/// </summary>
		internal StepVector(ref double magnitude, ref double[] v)
		{
			this.Magnitude = magnitude;
			this.orientation = new StepDirection(v);
		}

		/// <summary>
		/// Parses the value string and resolves the referenced direction.
		/// </summary>
		internal override void ResolveValue()
		{
			solved = false;
			switch(State)
			{
				case ParseState.STEPTagNotElaborated:

					string tmpStr = valueStr;
					string tmpStrA = string.Empty;
				
					// --- Reference to direction
					StepTextParser.cvk(ref tmpStr, ref tmpStrA);
					tmpStrA = tmpStrA.Trim();
					// The first field is the direction reference; its first character is dropped
					// before the number is parsed, and an empty field makes Remove throw.
					tmpStrA = tmpStrA.Remove(0, 1);

					int tmp1;

					if(!int.TryParse(tmpStrA, out tmp1))
					{
						this.directionReference = -1;
					}
					else
					{
						this.directionReference = tmp1;
					}

					// --- Reference to magnitude
					StepTextParser.cvk(ref tmpStr, ref tmpStrA);
					tmpStrA = tmpStrA.Trim();

					double value;
					// The second field is the magnitude; one that does not parse becomes 0.0.
					if(!Utility.DoubleTryParse(tmpStrA, out value))
					{
						value = 0.0;
					}

					solved = false;
					this.Magnitude = value;

					State = ParseState.STEPTagSemiCompleted;
					break;

				case ParseState.STEPTagSemiCompleted:
					
					// A missing direction, or a label pointing to another type, leaves State at
					// STEPTagSemiCompleted for a later retry.
					this.orientation = FindEntity(this.directionReference, stepListHTable) as StepDirection;
					if(this.orientation != null)
					{
						solved = true;
						State = ParseState.STEPTagCompleted;
					}
					break;

				case ParseState.STEPTagCompleted:
					
					solved = true;
					break;

				default:
					break;
			}
		}

		/// <summary>
		/// Returns the length of the given vector.
		/// </summary>
		private static double ComputeLength(double[] vector)
		{
			// Euclidean length of the first three components, e.g. (1, 2, 2) gives 3; the array
			// needs at least three entries and any further ones are ignored.
			double num = vector[0];
			double num2 = vector[1];
			double num3 = vector[2];
			return Math.Sqrt((num * num) + (num2 * num2) + (num3 * num3));
		}

		/// <summary>
		/// Writes the normalized direction of the vector and the vector with its length.
		/// </summary>
		internal static void WriteNormalized(double[] v, ref int index)
		{
			// A null v writes nothing and leaves index as it was.
			if(v == null)
			{
				return;
			}

			double num = v[0];
			double num2 = v[1];
			double num3 = v[2];

			double num4 = ComputeLength(v);
			// Vectors no longer than 1e-09 are written unscaled, which avoids dividing by a
			// near-zero length. Example: (3, 4, 0) has length 5, so direction (0.6, 0.8, 0) is
			// written and the vector line carries magnitude 5.
			if(num4 > 1e-09)
			{
				num /= num4;
				num2 /= num4;
				num3 /= num4;
			}

			// The direction entry takes its number from NextRecordId and is written before the vector
			// entry, which refers to it by that number.
			int num5 = ReportWriter.NextRecordId();

			string pointStr, entityStr;
			pointStr = string.Format(StringLookup.fiz(1484113455), num5, num.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat), num2.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat), num3.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat));

			StreamWriter streamWriter = ReportWriter.bsm();
			streamWriter.WriteLine(pointStr);

			string tmpStr = string.Empty;
			// index receives the vector line's id, not the direction's id, which is num5.
			index = ReportWriter.bsh(StringLookup.fiz(1484114314), ref tmpStr);

			// The vector line refers to the direction by num5 and carries the length measured
			// before normalizing.
			entityStr = string.Format(StringLookup.fiz(1484114341), num5, num4.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat));
			tmpStr += entityStr;

			streamWriter.WriteLine(tmpStr);
		}

		/// <summary>
		/// Writes the direction of the vector and the vector with the given magnitude.
		/// </summary>
		internal static void WriteScaled(double[] v, double magnitude, ref int index)
		{
			// A null v writes nothing and leaves index as it was.
			if(v == null)
			{
				return;
			}

			// Unlike WriteNormalized, the components go out as given and the magnitude comes from
			// the caller, e.g. v = (3, 4, 0) with magnitude 2 writes direction (3, 4, 0) and
			// magnitude 2.
			double num = v[0];
			double num2 = v[1];
			double num3 = v[2];

			// As in WriteNormalized, the direction id is taken first so the vector line can refer
			// to it.
			int num5 = ReportWriter.NextRecordId();
			string pointStr, entityStr;
			pointStr = string.Format(StringLookup.fiz(1484113455), num5, num.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat), num2.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat), num3.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat));

			StreamWriter streamWriter = ReportWriter.bsm();
			streamWriter.WriteLine(pointStr);

			string tmpStr = string.Empty;
			index = ReportWriter.bsh(StringLookup.fiz(1484114314), ref tmpStr);

			double num4 = magnitude;
			entityStr = string.Format(StringLookup.fiz(1484114341), num5, num4.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat));
			tmpStr += entityStr;

			streamWriter.WriteLine(tmpStr);
		}

		/// <summary>
		/// Writes the vector and returns its entity index.
		/// </summary>
		internal int Write()
		{
			string tmpStr;
			StreamWriter streamWriter;
			int dirVectId, num2;
			string pointStr, entityStr;

			// Requires orientation to be set, by the value constructor or a completed
			// ResolveValue, with at least three components; they are written as stored, without
			// normalizing.
			double num = this.orientation.Components[0];
			double num2s = this.orientation.Components[1];
			double num3 = this.orientation.Components[2];

			num2 = ReportWriter.NextRecordId();
			pointStr = string.Format(StringLookup.fiz(1484113455), num2, num.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat), num2s.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat), num3.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat));

			streamWriter = ReportWriter.bsm();
			streamWriter.WriteLine(pointStr);

			tmpStr = string.Empty;
			// The returned id is this vector line's, handed out after the direction line is
			// written.
			dirVectId = ReportWriter.bsh(StringLookup.fiz(1484114314), ref tmpStr);

			double num2v = this.Magnitude;
			entityStr = string.Format(StringLookup.fiz(1484114341), num2, num2v.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat));
			tmpStr += entityStr;

			streamWriter.WriteLine(tmpStr);

			return dirVectId;
		}

	}	// END --> Class StepVector

	#endregion

	#region SurfaceOfLinearExtrusion

	/// <summary>
	/// STEP definition of linear extrusion surface.
	/// </summary>
	public class SurfaceOfLinearExtrusion : StepEntity
	{
		/// <summary>
		/// Labels of the swept curve and the extrusion vector; -1 until parsed, and 0 after a
		/// failed parse, since int.TryParse writes 0 to its out argument on failure.
		/// </summary>
		private int sweptCurveRef;
		private int extrusionAxisRef;
		internal StepEntity SweptCurve;
		internal StepVector ExtrusionDirection;

		internal SurfaceOfLinearExtrusion(int label, string type, string val, Hashtable hTable) : base(label, type, val, hTable)
		{
			this.sweptCurveRef = -1;
			this.extrusionAxisRef = -1;
			this.SweptCurve = null;
			this.ExtrusionDirection = null;

			ResolveValue();
		}

		/// <summary>
		/// Initializes a new SurfaceOfLinearExtrusion.
		/// </summary>
		public SurfaceOfLinearExtrusion(StepCurve stepCurve, StepVector stepVector)
		{
			// Takes the curve from stepCurve.TrimmedCurve, so stepCurve must be non-null; nothing
			// is parsed and no label is set.
			this.SweptCurve = stepCurve.TrimmedCurve;
			this.ExtrusionDirection = stepVector;
		}

		/// <summary>
		/// Parses the value string and resolves the swept curve and the extrusion vector.
		/// </summary>
		internal override void ResolveValue()
		{
			solved = false;
			switch(State)
			{
				case ParseState.STEPTagNotElaborated:

					string tmpStr = valueStr;
					string tmpStrA = string.Empty;
				
					// Unlike StepTorus and SurfaceOfRevolution, the value string is not
					// pre-trimmed; the first field is the curve reference and the second the
					// vector reference.
					StepTextParser.cvk(ref tmpStr, ref tmpStrA);
					tmpStrA = tmpStrA.Trim();
					tmpStrA = tmpStrA.Remove(0, 1);
					// TryParse writes straight into the field, so a failed parse leaves 0 rather
					// than -1.
					int.TryParse(tmpStrA, out this.sweptCurveRef);

					StepTextParser.cvk(ref tmpStr, ref tmpStrA);
					tmpStrA = tmpStrA.Trim();
					tmpStrA = tmpStrA.Remove(0, 1);
					int.TryParse(tmpStrA, out this.extrusionAxisRef);

					solved = false;
					State = ParseState.STEPTagSemiCompleted;
					break;

				case ParseState.STEPTagSemiCompleted:
					
					// SweptCurve accepts any entity type the label points to, while the vector
					// must be a StepVector; both must be found for the state to advance.
					this.SweptCurve = FindEntity(this.sweptCurveRef, stepListHTable);
					this.ExtrusionDirection = FindEntity(this.extrusionAxisRef, stepListHTable) as StepVector;
					if(this.SweptCurve != null && this.ExtrusionDirection != null)
					{
						solved = true;
						State = ParseState.STEPTagCompleted;
					}
					break;

				case ParseState.STEPTagCompleted:
					
					solved = true;
					break;

				default:
					break;
			}
		}

		/// <summary>
		/// Writes the surface and returns its entity index.
		/// </summary>
		internal int Write()
		{
			int sweptCurveId = -1;
			int extraAxisId = -1;

			// The type tests run as else-if in this order, so the first matching type picks the
			// write method; a null curve or one of none of these types leaves -1 in the written
			// line.
			if(this.SweptCurve is ArcEntity)
			{
				sweptCurveId = (this.SweptCurve as ArcEntity).WriteEntity();
			}
			else if(this.SweptCurve is BoundedCurve)
			{
				sweptCurveId = (this.SweptCurve as BoundedCurve).WriteToStream();
			}
			else if(this.SweptCurve is StepQuasiUniformCurve)
			{
				sweptCurveId = (this.SweptCurve as StepQuasiUniformCurve).WriteDescription();
			}
			else if(this.SweptCurve is CompositeCurve2)
			{
				sweptCurveId = (this.SweptCurve as CompositeCurve2).WriteEntity();
			}
			else if(this.SweptCurve is AxisDirectionEntity)
			{
				sweptCurveId = (this.SweptCurve as AxisDirectionEntity).LogDirection();
			}
			else if(this.SweptCurve is ConeEntity)
			{
				sweptCurveId = (this.SweptCurve as ConeEntity).WriteEntity();
			}
			else if(this.SweptCurve is CurveEntity2)
			{
				sweptCurveId = (this.SweptCurve as CurveEntity2).WriteEntity();
			}
			else if(this.SweptCurve is StepPlaneDefinition)
			{
				sweptCurveId = (this.SweptCurve as StepPlaneDefinition).WriteReport();
			}
			else if(this.SweptCurve is Trimmed_Curve)
			{
				sweptCurveId = (this.SweptCurve as Trimmed_Curve).WriteEntity();
			}

			// A missing extrusion vector is written as -1 instead of throwing.
			if(this.ExtrusionDirection != null)
			{
				extraAxisId = this.ExtrusionDirection.Write();
			}

			string tmpStr = string.Empty;
			// The surface id is taken after both referenced entities have been written, and its
			// line follows theirs.
			int index = ReportWriter.bsh(StringLookup.fiz(1484125594), ref tmpStr);

			string indexStr;
			indexStr = string.Format(StringLookup.fiz(1484125607), sweptCurveId, extraAxisId);
			tmpStr += indexStr;

			StreamWriter StreamWriter = ReportWriter.bsm();
			StreamWriter.WriteLine(tmpStr);
			return index;
		}

	}	// END --> Class SurfaceOfLinearExtrusion

	#endregion

	#region SurfaceOfRevolution

	/// <summary>
	/// STEP definition of surface of revolution.
	/// </summary>
	public class SurfaceOfRevolution : StepEntity
	{
		internal StepAxis1Placement AxisPlacement;
		internal StepEntity SweptCurve;
		/// <summary>
		/// Labels of the profile curve and the axis placement; -1 when a field does not parse.
		/// </summary>
		private int profileCurveRef;
		private int axisPlacementRef;

		internal SurfaceOfRevolution(int label, string type, string val, Hashtable hTable) : base(label, type, val, hTable)
		{
			this.AxisPlacement = null;
			this.SweptCurve = null;
			this.axisPlacementRef = -1;
			this.profileCurveRef = -1;

			ResolveValue();
		}

		/// <summary>
		/// Initializes a new SurfaceOfRevolution.
		/// </summary>
		public SurfaceOfRevolution(StepCurve stpCurve, StepAxis1Placement axisplacement)
		{
			// Takes the curve from stpCurve.TrimmedCurve; nothing is parsed and no label is set,
			// and AxisPlacement must be non-null for Write.
			this.SweptCurve = stpCurve.TrimmedCurve;
			this.AxisPlacement = axisplacement;
		}

		/// <summary>
		/// Parses the value string and resolves the profile curve and the axis placement.
		/// </summary>
		internal override void ResolveValue()
		{
			solved = false;
			switch(State)
			{
				case ParseState.STEPTagNotElaborated:

					string tmpStr = valueStr;
					// The same two trimming loops as in StepTorus.ResolveValue run before the
					// fields are read.
					int index = tmpStr.IndexOf(StringLookup.fiz(1484106139));

					while(index > -1)
					{
						tmpStr = tmpStr.Remove(0, 1);
						index = tmpStr.IndexOf(StringLookup.fiz(1484106139));
					}

					index = tmpStr.IndexOf(StringLookup.fiz(1484106115));
					while(index > -1)
					{
						tmpStr = tmpStr.Remove(index, 1);
						index = tmpStr.IndexOf(StringLookup.fiz(1484106115));
					}

					// --> profile curve reference
					string profileCurveRefStr = string.Empty;
					StepTextParser.cvk(ref tmpStr, ref profileCurveRefStr);
					profileCurveRefStr = profileCurveRefStr.Trim();
					// Drops the first character before parsing; an empty trimmed field makes
					// Remove throw.
					profileCurveRefStr = profileCurveRefStr.Remove(0, 1);

					int ref1;

					if(!int.TryParse(profileCurveRefStr, out ref1))
					{
						this.profileCurveRef = -1;
					}
					else
					{
						this.profileCurveRef = ref1;
					}

					// --> axis placement reference
					string axisplacementRefStr = string.Empty;
					StepTextParser.cvk(ref tmpStr, ref axisplacementRefStr);
					axisplacementRefStr = axisplacementRefStr.Trim();
					axisplacementRefStr = axisplacementRefStr.Remove(0, 1);

					// index is reused here to hold the parsed axis placement label.
					if(!int.TryParse(axisplacementRefStr, out index))
					{
						this.axisPlacementRef = -1;
					}
					else
					{
						this.axisPlacementRef = index;
					}

					solved = false;
					State = ParseState.STEPTagSemiCompleted;
					break;

				case ParseState.STEPTagSemiCompleted:
					
					this.SweptCurve = FindEntity(this.profileCurveRef, stepListHTable);
					// The placement must be a StepAxis1Placement while the profile curve may be
					// any entity type; both must be found for the state to advance.
					this.AxisPlacement = FindEntity(this.axisPlacementRef, stepListHTable) as StepAxis1Placement;
					if(this.SweptCurve != null && this.AxisPlacement != null)
					{
						solved = true;
						State = ParseState.STEPTagCompleted;
					}
					break;

				case ParseState.STEPTagCompleted:
					
					solved = true;
					break;

				default:
					break;
			}
		}

		/// <summary>
		/// Writes the surface and returns its entity index.
		/// </summary>
		internal int Write()
		{
			int profileCurveId = -1;

			// Same dispatch as SurfaceOfLinearExtrusion.Write: the first matching type wins, and a
			// null or unmatched curve is written as -1.
			if(this.SweptCurve is ArcEntity)
			{
				profileCurveId = (this.SweptCurve as ArcEntity).WriteEntity();
			}
			else if(this.SweptCurve is BoundedCurve)
			{
				profileCurveId = (this.SweptCurve as BoundedCurve).WriteToStream();
			}
			else if(this.SweptCurve is StepQuasiUniformCurve)
			{
				profileCurveId = (this.SweptCurve as StepQuasiUniformCurve).WriteDescription();
			}
			else if(this.SweptCurve is CompositeCurve2)
			{
				profileCurveId = (this.SweptCurve as CompositeCurve2).WriteEntity();
			}
			else if(this.SweptCurve is AxisDirectionEntity)
			{
				profileCurveId = (this.SweptCurve as AxisDirectionEntity).LogDirection();
			}
			else if(this.SweptCurve is ConeEntity)
			{
				profileCurveId = (this.SweptCurve as ConeEntity).WriteEntity();
			}
			else if(this.SweptCurve is CurveEntity2)
			{
				profileCurveId = (this.SweptCurve as CurveEntity2).WriteEntity();
			}
			else if(this.SweptCurve is StepPlaneDefinition)
			{
				profileCurveId = (this.SweptCurve as StepPlaneDefinition).WriteReport();
			}
			else if(this.SweptCurve is Trimmed_Curve)
			{
				profileCurveId = (this.SweptCurve as Trimmed_Curve).WriteEntity();
			}

			// Unlike the extrusion vector, the axis placement has no null check, so it must be set
			// before Write.
			int axisplacementRefId = this.AxisPlacement.WriteAxis1Placement();

			string tmpStr = string.Empty;
			int index = ReportWriter.bsh(StringLookup.fiz(1484125266), ref tmpStr);

			string indexStr;
			indexStr = string.Format(StringLookup.fiz(1484125297), profileCurveId, axisplacementRefId);
			tmpStr += indexStr;

			StreamWriter StreamWriter = ReportWriter.bsm();
			StreamWriter.WriteLine(tmpStr);
			return index;
		}

	}	// END --> Class SurfaceOfRevolution

	#endregion

	#region Surface_Curve

	/// <summary>
	/// STEP definition of a curve lying on a surface.
	/// </summary>
	public class Surface_Curve : StepEntity
	{
		/// <summary>
		/// CurveId and CurveIds hold the parsed labels; Curve and Curves hold the entities found
		/// for them in the second stage.
		/// </summary>
		internal int CurveId;
		internal StepEntity Curve;
		/// <summary>
		/// Labels of the associated geometry in field order; -1 marks an entry that did not parse.
		/// </summary>
		internal List<int> CurveIds;
		internal List<StepEntity> Curves;

		/// <summary>
		/// The type string is a fixed looked-up value rather than a parameter, and parsing runs at
		/// once.
		/// </summary>
		internal Surface_Curve(int index, string values, Hashtable hTable) : base(index, StringLookup.fiz(1484104200), values, hTable)
		{
			CurveId = -1;
			Curve = null;
			CurveIds = null;
			Curves = null;
			ResolveValue();
		}

		/// <summary>
		/// Initializes a new Surface_Curve.
		/// </summary>
		public Surface_Curve(StepCurve stpCurve, List<StepEntity> curvesList)
		{
			this.Curve = stpCurve.TrimmedCurve;

			// Copies the entries into a new list, so later changes to curvesList do not change
			// Curves; curvesList must be non-null.
			this.Curves = new List<StepEntity>();
			foreach(StepEntity entity in curvesList)
			{
				this.Curves.Add(entity);
			}
		}

		/// <summary>
		/// Parses the value string and resolves the curve and its associated geometry.
		/// </summary>
		internal override void ResolveValue()
		{
			solved = false;
			string tmpStr1, tmpStr;
			int tmpValue;
			int leftParenthesisIndex, rightParenthesisIndex, associatedCurveRef;
			switch(State)
			{
				case ParseState.STEPTagNotElaborated:

					string tmpValuestr = valueStr;
					tmpStr1 = string.Empty;

					// --> curve reference
					StepTextParser.cvk(ref tmpValuestr, ref tmpStr1);
					tmpStr1 = tmpStr1.Trim();
					tmpStr1 = tmpStr1.Remove(0, 1);
					
					int t;
					// A failed parse sets CurveId to 0, because int.TryParse writes 0 to its out
					// argument.
					int.TryParse(tmpStr1, out t);
					this.CurveId = t;

					// --> associated geometry list
					leftParenthesisIndex = tmpValuestr.IndexOf(StringLookup.fiz(1484106139));
					// The associated list is the text between the first occurrences of the two
					// looked-up strings in what remains after the curve reference.
					rightParenthesisIndex = tmpValuestr.IndexOf(StringLookup.fiz(1484106115));

					this.CurveIds = new List<int>();
					// Length is right minus left minus one, e.g. left at 3 and right at 10 gives
					// length 6, the characters at positions 4 to 9, leaving out the first
					// character of each delimiter.
					tmpStr = tmpValuestr.Substring(leftParenthesisIndex + 1, (rightParenthesisIndex - leftParenthesisIndex) - 1);

					tmpStr1 = string.Empty;
					tmpValue = -1;
					// The loop ends only once cvk leaves tmpStr empty; each round adds one label,
					// so the list keeps field order.
					while(tmpStr.Length > 0)
					{
						StepTextParser.cvk(ref tmpStr, ref tmpStr1);
						tmpStr1 = tmpStr1.Trim();
						tmpStr1 = tmpStr1.Remove(0, 1);
						if(!int.TryParse(tmpStr1, out tmpValue))
						{
                            associatedCurveRef = -1;
						}
						else
						{
                            associatedCurveRef = tmpValue;
						}
						this.CurveIds.Add(associatedCurveRef);
					}

					solved = false;
					State = ParseState.STEPTagSemiCompleted;
					break;

				case ParseState.STEPTagSemiCompleted:

					// Curve may stay null here; it is checked only inside the loop below.
					this.Curve = FindEntity(this.CurveId, stepListHTable);

					this.Curves = new List<StepEntity>();
					for(int i = 0; i < this.CurveIds.Count; i++)
					{
						tmpValue = this.CurveIds[i];
                        // A label with no entity still adds a null entry, so Curves keeps the
                        // length and order of CurveIds.
                        StepEntity stepEntity = FindEntity(tmpValue, stepListHTable);
						this.Curves.Add(stepEntity);

						// Curves is never null here, so the state advances as soon as Curve is
						// found and the list holds at least one label; with an empty list the
						// entity stays unsolved.
						if(this.Curve != null && this.Curves != null)
						{
							solved = true;
							State = ParseState.STEPTagCompleted;
						}
					}
					break;

				case ParseState.STEPTagCompleted:

					solved = true;
					break;

				default:
					break;
			}
		}

		/// <summary>
		/// Writes the surface curve and returns its entity index.
		/// </summary>
		internal int Write()
		{
			int s3dcurveId = -1;

			string str1 = string.Empty;

			// Associated entities are written before the curve and before this line, so their ids
			// can go into it; str1 starts empty and ends up holding only the formatted id list.
			AppendAssociatedCurveIds(ref str1);

			// Same first-match dispatch as the surface Write methods, with Curve3D added at the
			// end; a null or unmatched curve is written as -1.
			if(this.Curve is ArcEntity)
			{
				s3dcurveId = (this.Curve as ArcEntity).WriteEntity();
			}
			else if(this.Curve is BoundedCurve)
			{
				s3dcurveId = (this.Curve as BoundedCurve).WriteToStream();
			}
			else if(this.Curve is StepQuasiUniformCurve)
			{
				s3dcurveId = (this.Curve as StepQuasiUniformCurve).WriteDescription();
			}
			else if(this.Curve is CompositeCurve2)
			{
				s3dcurveId = (this.Curve as CompositeCurve2).WriteEntity();
			}
			else if(this.Curve is AxisDirectionEntity)
			{
				s3dcurveId = (this.Curve as AxisDirectionEntity).LogDirection();
			}
			else if(this.Curve is ConeEntity)
			{
				s3dcurveId = (this.Curve as ConeEntity).WriteEntity();
			}
			else if(this.Curve is CurveEntity2)
			{
				s3dcurveId = (this.Curve as CurveEntity2).WriteEntity();
			}
			else if(this.Curve is StepPlaneDefinition)
			{
				s3dcurveId = (this.Curve as StepPlaneDefinition).WriteReport();
			}
			else if(this.Curve is Trimmed_Curve)
			{
				s3dcurveId = (this.Curve as Trimmed_Curve).WriteEntity();
			}
			else if(this.Curve is Curve3D)
			{
                s3dcurveId = (this.Curve as Curve3D).WriteEntity();
			}

			string indexStr;
			// The line carries the curve id followed by the formatted associated ids.
			indexStr = string.Format(StringLookup.fiz(1484113534), s3dcurveId, str1);

			string tmpStr = string.Empty;
			// The surface curve's own id is taken only after every referenced entity has been
			// written.
			int index = ReportWriter.bsh(StringLookup.fiz(1484125211), ref tmpStr);

			tmpStr += indexStr;

			ReportWriter.bsm().WriteLine(tmpStr);
			return index;
		}

		private void AppendAssociatedCurveIds(ref string newstr)
		{
			// Ids are collected in the order of Curves, which follows CurveIds.
			List<int> newTrimmingIndexList = new List<int>();
			int trimmingAssociateCurveIndex = -1, newTrimmingAssociateCurveIndex, trimmingAssociateCurveListCount = 0;
			trimmingAssociateCurveListCount = this.Curves.Count;

			// Entities are taken from Curves, which keeps the order of the parsed ids, so an id that
			// found no entity adds nothing to the list and the written list can be shorter than
			// the parsed one.
			for(int i = 0; i < trimmingAssociateCurveListCount; i++)
			{
				StepEntity entity = this.Curves[i];

				// The type tests are separate if statements, not else-if, so an entity that passes
				// more than one test is written, and its id added, once per passing test.
				if(entity is ArcEntity)
				{
					newTrimmingAssociateCurveIndex = (entity as ArcEntity).WriteEntity();
					newTrimmingIndexList.Add(newTrimmingAssociateCurveIndex);
				}

				if(entity is BSplineSurface)
				{
					newTrimmingAssociateCurveIndex = (entity as BSplineSurface).Serialize();
					newTrimmingIndexList.Add(newTrimmingAssociateCurveIndex);
				}

				if(entity is BoundedCurve)
				{
					newTrimmingAssociateCurveIndex = (entity as BoundedCurve).WriteToStream();
					newTrimmingIndexList.Add(newTrimmingAssociateCurveIndex);
				}

				if(entity is StepRadiusPlacement)
				{
					newTrimmingAssociateCurveIndex = (entity as StepRadiusPlacement).WriteReport();
					newTrimmingIndexList.Add(newTrimmingAssociateCurveIndex);
				}

				if(entity is CylinderEntity)
				{
					newTrimmingAssociateCurveIndex = (entity as CylinderEntity).ReportCount();
					newTrimmingIndexList.Add(newTrimmingAssociateCurveIndex);
				}

				if(entity is BoundedSurface)
				{
					newTrimmingAssociateCurveIndex = (entity as BoundedSurface).WriteDefinition();
					newTrimmingIndexList.Add(newTrimmingAssociateCurveIndex);
				}

				if(entity is StepTorus)
				{
					newTrimmingAssociateCurveIndex = (entity as StepTorus).Write();
					newTrimmingIndexList.Add(newTrimmingAssociateCurveIndex);
				}

				if(entity is SurfaceOfLinearExtrusion)
				{
					newTrimmingAssociateCurveIndex = (entity as SurfaceOfLinearExtrusion).Write();
					newTrimmingIndexList.Add(newTrimmingAssociateCurveIndex);
				}

				if(entity is SurfaceOfRevolution)
				{
					newTrimmingAssociateCurveIndex = (entity as SurfaceOfRevolution).Write();
					newTrimmingIndexList.Add(newTrimmingAssociateCurveIndex);
				}

				if(entity is CompositeCurve2)
				{
					newTrimmingAssociateCurveIndex = (entity as CompositeCurve2).WriteEntity();
					newTrimmingIndexList.Add(newTrimmingAssociateCurveIndex);
				}

				if(entity is Trimmed_Curve)
				{
					newTrimmingAssociateCurveIndex = (entity as Trimmed_Curve).WriteEntity();
					newTrimmingIndexList.Add(newTrimmingAssociateCurveIndex);
				}

				if(entity is ConeEntity)
				{
					newTrimmingAssociateCurveIndex = (entity as ConeEntity).WriteEntity();
					newTrimmingIndexList.Add(newTrimmingAssociateCurveIndex);
				}

				if(entity is CurveEntity2)
				{
					newTrimmingAssociateCurveIndex = (entity as CurveEntity2).WriteEntity();
					newTrimmingIndexList.Add(newTrimmingAssociateCurveIndex);
				}

				if(entity is StepPlaneDefinition)
				{
					newTrimmingAssociateCurveIndex = (entity as StepPlaneDefinition).WriteReport();
					newTrimmingIndexList.Add(newTrimmingAssociateCurveIndex);
				}

				if(entity is AxisDirectionEntity)
				{
					newTrimmingAssociateCurveIndex = (entity as AxisDirectionEntity).LogDirection();
					newTrimmingIndexList.Add(newTrimmingAssociateCurveIndex);
				}

				if(entity is AxisEntity)
				{
					newTrimmingAssociateCurveIndex = (entity as AxisEntity).WriteEntity();
					newTrimmingIndexList.Add(newTrimmingAssociateCurveIndex);
				}

				if(entity is Cone2)
				{
					newTrimmingAssociateCurveIndex = (entity as Cone2).WriteEntity();
					newTrimmingIndexList.Add(newTrimmingAssociateCurveIndex);
				}

				if(entity is Curve3D)
				{
					newTrimmingAssociateCurveIndex = (entity as Curve3D).WriteEntity();
					newTrimmingIndexList.Add(newTrimmingAssociateCurveIndex);
				}
			}

			string strTrim = string.Empty;
			// The collected ids are formatted by StepTextParser.FormatIdList and appended to whatever the
			// caller already put in newstr.
			StepTextParser.FormatIdList(newTrimmingIndexList, ref strTrim);

			newstr = newstr + strTrim;
		}

	}	// END --> Class Surface_Curve

	#endregion

	#endregion	// END --> STEP functionality classes

}	// END --> NameSpace StepTranslator
