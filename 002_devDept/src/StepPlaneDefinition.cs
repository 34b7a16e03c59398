/*
 * Represents a STEP plane-like entity made of an axis placement and two scale values. On read, the
 * first constructor calls ResolveValue, which parses a placement reference and two numbers when
 * Empty, looks the placement up in stepListHTable when Identified, and stays solved once Solved.
 * On write, the second constructor builds the placement from origin and axes. WriteReport then
 * writes the placement first, so its id can be referenced in this entity's own line.
 */
using devDept.Geometry;
using System;
using System.Collections;
using System.Globalization;
using System.IO;

internal sealed class StepPlaneDefinition : StepTranslator.StepEntity
{
	// Fields
	internal StepTranslator.StepAxis2Placement3D Placement;
	private string label;
	internal double ScaleX;
	internal double ScaleY;
	private int placementId;

	// Methods
	internal StepPlaneDefinition(int id, string name, string value, Hashtable entities) : base(id, name, value, entities)
	{
		base.Label = null;
		this.Placement = null;
		this.placementId = -1;
		this.ScaleX = 0.0;
		this.ScaleY = 0.0;
		this.ResolveValue();
	}
	internal StepPlaneDefinition(double[] origin, double[] xAxis, double[] yAxis, double scaleX, double scaleY)
	{
		// The cross product of xAxis and yAxis gives the third axis; for example, x (1,0,0) and y
		// (0,1,0) give (0,0,1). It is passed second, with xAxis third.
		double[] numArray = new double[] { (xAxis[1] * yAxis[2]) - (xAxis[2] * yAxis[1]), (xAxis[2] * yAxis[0]) - (xAxis[0] * yAxis[2]), (xAxis[0] * yAxis[1]) - (xAxis[1] * yAxis[0]) };
		this.Placement = new StepTranslator.StepAxis2Placement3D(origin, numArray, xAxis);
		this.ScaleX = scaleX;
		this.ScaleY = scaleY;
	}
	public string Label3()
	{
		return this.label;
	}
	public void Label2(string value)
	{
		this.label = value;
	}
	internal override void ResolveValue()
	{
		this.solved = false;
		switch (this.State)
		{
			case ParseState.Empty:
			{
				string input = this.valueStr;
				// Each time the string is found, the first character of input is removed rather
				// than the match, so characters are dropped from the front until no occurrence
				// remains.
				for (int position = input.IndexOf(StringLookup.fiz(1484106139)); position > -1; position = input.IndexOf(StringLookup.fiz(1484106139)))
				{
					input = input.Remove(0, 1);
				}
				// Here each pass removes the single character at the match position, which deletes
				// every occurrence.
				for (int position = input.IndexOf(StringLookup.fiz(1484106115)); position > -1; position = input.IndexOf(StringLookup.fiz(1484106115)))
				{
					input = input.Remove(position, 1);
				}
				string idText = string.Empty;
				StepTextParser.cvk(ref input, ref idText);
				idText = idText.Trim();
				// The first character of the id field is dropped before parsing. An unreadable id
				// leaves placementId at -1.
				idText = idText.Remove(0, 1);
				int id = 0;
				if (int.TryParse(idText, out id))
				{
					this.placementId = id;
				}
				else
				{
					this.placementId = -1;
				}
				string valueText = string.Empty;
				StepTextParser.cvk(ref input, ref valueText);
				valueText = valueText.Trim();
				double value = 0.0;
				// If a scale fails to parse, it keeps its previous value, which is 0.0 from the
				// constructor.
				if (Utility.DoubleTryParse(valueText, out value))
				{
					this.ScaleX = value;
				}
				StepTextParser.cvk(ref input, ref valueText);
				valueText = valueText.Trim();
				if (Utility.DoubleTryParse(valueText, out value))
				{
					this.ScaleY = value;
				}
				this.solved = false;
				this.State = ParseState.Identified;
				break;
			}
			case ParseState.Identified:
			{
				// If the lookup does not give a StepAxis2Placement3D, the state stays Identified
				// and solved stays false, so a later ResolveValue call retries the lookup.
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
		// The placement is written first because its id goes into this entity's line.
		int placementId = this.Placement.WriteAxis2Placement3D();
		string outputStr = string.Empty;
		int id = ReportWriter.bsh(StringLookup.fiz(1484115335), ref outputStr);
		// Both scales use the invariant culture's number format, so the decimal separator does not
		// depend on the machine's locale.
		string text = string.Format(StringLookup.fiz(1484112064), placementId, this.ScaleX.ToString(StringLookup.fiz(1484117915), CultureInfo.InvariantCulture.NumberFormat), this.ScaleY.ToString(StringLookup.fiz(1484117915), CultureInfo.InvariantCulture.NumberFormat));
		outputStr += text;
		StreamWriter writer = ReportWriter.bsm();
		writer.WriteLine(outputStr);
		// The id from bsh is returned so callers can reference this entity in their own lines.
		return id;
	}
}
