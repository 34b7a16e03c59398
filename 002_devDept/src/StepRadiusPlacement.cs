/*
 * Represents a STEP entity made of an axis placement and a radius. It is resolved over the same
 * passes as other STEP entities: when Empty, it parses the placement reference and radius; when
 * Identified, it looks the placement up in stepListHTable; and it stays solved once Solved.
 * WriteReport writes the placement first, then this entity's line, which references the placement
 * id and carries the radius.
 */
using devDept.Geometry;
using System;
using System.Collections;
using System.Globalization;
using System.IO;

internal sealed class StepRadiusPlacement : StepTranslator.StepEntity
{
	// Fields
	internal double Radius;
	internal StepTranslator.StepAxis2Placement3D Placement;
	private int placementId;

	// Methods
	internal StepRadiusPlacement(int id, string name, string value, Hashtable entities) : base(id, name, value, entities)
	{
		this.placementId = -1;
		this.Radius = 0.0;
		this.Placement = null;
		this.ResolveValue();
	}
	internal StepRadiusPlacement(StepTranslator.StepAxis2Placement3D placement, double radius)
	{
		this.Placement = placement;
		this.Radius = radius;
	}
	internal override void ResolveValue()
	{
		this.solved = false;
		switch (this.State)
		{
			case ParseState.Empty:
			{
				string input = this.valueStr;
				for (int position = input.IndexOf(StringLookup.fiz(1484106139)); position > -1; position = input.IndexOf(StringLookup.fiz(1484106139)))
				{
					input = input.Remove(0, 1);
				}
				for (int position = input.IndexOf(StringLookup.fiz(1484106115)); position > -1; position = input.IndexOf(StringLookup.fiz(1484106115)))
				{
					// Each pass removes the character at the match position, deleting every
					// occurrence; the loop above instead trims from the front until its string no
					// longer appears.
					input = input.Remove(position, 1);
				}
				string idText = string.Empty;
				StepTextParser.cvk(ref input, ref idText);
				idText = idText.Trim();
				idText = idText.Remove(0, 1);
				int id = 0;
				if (int.TryParse(idText, out id))
				{
					this.placementId = id;
				}
				else
				{
					// An id that fails to parse leaves placementId at -1.
					this.placementId = -1;
				}
				string radiusText = string.Empty;
				StepTextParser.cvk(ref input, ref radiusText);
				radiusText = radiusText.Trim();
				double value = 0.0;
				if (Utility.DoubleTryParse(radiusText, out value))
				{
					this.Radius = value;
				}
				else
				{
					// An unreadable radius becomes 0.0.
					this.Radius = 0.0;
				}
				this.solved = false;
				this.State = ParseState.Identified;
				break;
			}
			case ParseState.Identified:
			{
				// Until the referenced entity is found as a StepAxis2Placement3D, the state stays
				// Identified and later calls retry the lookup.
				StepTranslator.StepEntity entity = this.FindEntity(this.placementId, this.stepListHTable);
				this.Placement = entity as StepTranslator.StepAxis2Placement3D;
				if (this.Placement != null)
				{
					this.solved = true;
					this.State = ParseState.Solved;
				}
				break;
			}
			case ParseState.Solved:
			{
				this.solved = true;
				break;
			}
		}
	}
	internal int WriteReport()
	{
		double radius = this.Radius;
		_ = this.Placement.axis.Components;
		// The placement line is written before this one because its id is needed in the format
		// below.
		int placementId = this.Placement.WriteAxis2Placement3D();
		string outputStr = string.Empty;
		int id = ReportWriter.bsh(StringLookup.fiz(1484112706), ref outputStr);
		// The radius is formatted with the invariant culture, so the decimal separator does not
		// depend on the machine's locale.
		string text = string.Format(StringLookup.fiz(1484111935), placementId, radius.ToString(StringLookup.fiz(1484117195), CultureInfo.InvariantCulture.NumberFormat));
		outputStr += text;
		StreamWriter writer = ReportWriter.bsm();
		writer.WriteLine(outputStr);
		return id;
	}
}
