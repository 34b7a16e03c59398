using System.Collections;
using System.Collections.Generic;
using StepTranslator;

//--------------------------------------------------------------------------------------------
internal sealed class ControlPointGridEntity : StepEntity {
	#region Fields
	private List<List<int>> loopList;
	private string name;
	private bool isItEdgeStart;
	private bool isItEdgeEnd;
	private bool isItFace;
	private List<int> idx;
	private List<int> idy;
	private List<List<CartesianPoint>> polygon;
	/// <summary>
	/// -1 marks a degree that was never set or failed to parse.
	/// </summary>
	private int LS_Index_X = -1;
	private int LS_Index_Y = -1;

	#region *** ACCESSORS ***

	internal int GetUDegree() {
		return this.LS_Index_X;
	}

	internal void SetUDegree(int value) {
		this.LS_Index_X = value;
	}

	internal int GetVDegree() {
		return this.LS_Index_Y;
	}

	internal void SetVDegree(int value) {
		this.LS_Index_Y = value;
	}

	internal List<List<CartesianPoint>> GetControlPointRows() {
		return this.polygon;
	}

	internal void SetControlPointRows(List<List<CartesianPoint>> value) {
		this.polygon = value;
	}

	#endregion *** ACCESSORS ***
	#endregion

	#region Methods
	#region Constructors
	/// <summary>
	/// Creation without values, not yet a valid STEP entity
	/// </summary>
	internal ControlPointGridEntity() { }

	/// <summary>
	/// Creation given all values (parsed from file) in order to create a STEP entity
	/// </summary>
	/// <param name="id">STEP code id</param>
	/// <param name="type">type (entity name in the specified schema)</param>
	/// <param name="value">the content of the STEP entity as a string</param>
	/// <param name="hashtable">hash table where the entity is</param>
	internal ControlPointGridEntity(int id, string type, string value, Hashtable hashtable)
		: base(id, type, value, hashtable) {
		ResolveValue();
	}

	/// <summary>
	/// Create given all data in order to create a STEP entity to save
	/// </summary>
	/// <param name="num">first degree</param>
	/// <param name="pool">second degree</param>
	/// <param name="subPool">rows of control points</param>
	public ControlPointGridEntity(int num, int pool, List<List<CartesianPoint>> subPool) {
		SetUDegree(num);
		SetVDegree(pool);
		SetControlPointRows(subPool);
	}
	#endregion

	#region .Save
	/// <summary>
	/// .Save.
	/// </summary>
	/// <returns>index</returns>
	internal int SaveEntity() {
		string outText;
		int i, j;
		List<List<int>> LXIDY;
		List<int> tmpLoopList;
		int ID_PLine;

		// Output starts with both degrees, then the grid of point references, then the form and
		// three flags.
		string totalData = LS_Index_X + ", " + LS_Index_Y + ", ";

		LXIDY = new List<List<int>>();

		int nPoly = polygon.Count;
		// Every row is written with the first row's length, so all rows must hold at least that
		// many points; an empty grid throws here.
		int nPolySub = polygon[0].Count;

		for (i = 0; i < nPoly; i++) {
			tmpLoopList = new List<int>();

			for (j = 0; j < nPolySub; j++) {
				// Each point is written first so its returned line id can be referenced in the
				// grid.
				ID_PLine = CartesianPoint.WriteCoordinates3D(polygon[i][j].Coordinates);
				tmpLoopList.Add(ID_PLine);
			}
			LXIDY.Add(tmpLoopList);
		}

		string tmpdata = string.Empty;
		StepTextParser.FormatLoops(LXIDY, ref tmpdata);
		totalData += tmpdata;

		// The surface form and the closed and self-intersect flags, from the same fixed texts as
		// BSplineSurface writes.
		string tmpdata3 = StringLookup.Get(1484118387);
		string st1 = StringLookup.Get(1484118377);
		string st2 = StringLookup.Get(1484118377);
		string st3 = StringLookup.Get(1484118377);

		outText = string.Empty;
		int idLine = ReportWriter.BeginEntity("QUASI_UNIFORM_SURFACE('',", ref outText);

		outText += totalData;
		outText += tmpdata3;
		outText += st1;
		outText += st2;
		outText += st3;
		outText += StepTextParser.LineEnd;

		ReportWriter.GetWriter().WriteLine(outText);

		return idLine;
	}
	#endregion

	#region .Translate
	/// <summary>
	/// .Translate
	/// </summary>
	internal override void ResolveValue() {
		// Each call advances one parse step: Initial reads the text, Linking resolves point ids,
		// Resolved only reports success.
		solved = false;

		switch (State) {
			case ParseState.Initial:
				string txtValue = valueStr;
				string dName = string.Empty;

				StepTextParser.ReadToken(ref txtValue, ref dName);
				int tRes;
				if (int.TryParse(dName, out tRes)) LS_Index_X = tRes;

				StepTextParser.ReadToken(ref txtValue, ref dName);
				if (int.TryParse(dName, out tRes)) LS_Index_Y = tRes;

				// Without ")(" the list holds one row and ends at "))"; with neither, j is -1 and
				// Substring throws.
				int i = txtValue.IndexOf("(");
				int j = txtValue.IndexOf(")(");
				if (j < 0) j = txtValue.IndexOf("))");

				// ((1,2,3,4),(1,2,3,4))
				loopList = new List<List<int>>();
				// The cut runs from just after the first "(" up to and including the first ")"
				// that ends a row, so for "(#1,#2),(#3,#4)))" with j at the first ")(" only the
				// first row is kept.
				string cutStr = txtValue.Substring(i + 1, j - i);

				string tokenStr = string.Empty;
				int tmpVale = -1;
				while (cutStr.Length > 0) {
					int tmp1 = cutStr.IndexOf("(");
					int tmp2 = cutStr.IndexOf(")");

					List<int> loops = new List<int>();

					string cutStr2 = cutStr.Substring(tmp1 + 1, tmp2 - tmp1 - 1);

					while (cutStr2.Length > 0) {
						StepTextParser.ReadToken(ref cutStr2, ref tokenStr);
						tokenStr = tokenStr.Trim();
						// Drops the leading "#" of each reference; a token that still fails to
						// parse is stored as -1.
						tokenStr = tokenStr.Remove(0, 1);

						if (int.TryParse(tokenStr, out tRes)) tmpVale = tRes;
						else tmpVale = -1;

						loops.Add(tmpVale);
					}

					loopList.Add(loops);

					int tmp3 = cutStr.IndexOf(")");
					// Removes the row just read, including its ")", so each pass consumes exactly
					// one parenthesised row.
					cutStr = cutStr.Remove(0, tmp3 + 1);
				}

				// Skips the closing brackets and the following comma past j so the next token is
				// the name.
				txtValue = txtValue.Remove(0, j + 3);

				StepTextParser.ReadToken(ref txtValue, ref dName);
				name = dName;

				StepTextParser.ReadToken(ref txtValue, ref dName);
				// Only the token "T" counts as true; any other value, including "U", reads as
				// false.
				if (dName == "T") isItEdgeStart = true;
				else isItEdgeStart = false;

				StepTextParser.ReadToken(ref txtValue, ref dName);
				if (dName == "T") isItEdgeEnd = true;
				else isItEdgeEnd = false;

				StepTextParser.ReadToken(ref txtValue, ref dName);
				if (dName == "T") isItFace = true;
				else isItFace = false;

				solved = false;
				State = ParseState.Linking;

				return;

			case ParseState.Linking:
				polygon = new List<List<CartesianPoint>>();

				// array list(total)
				for (i = 0; i < loopList.Count; i++) {
					// array list(sub)
					List<int> rowIds = loopList[i];

					List<CartesianPoint> mTemp1 = new List<CartesianPoint>();
					for (j = 0; j < rowIds.Count; j++) {
						int tmpInt = rowIds[j];

						// An id that is missing or not a CartesianPoint adds a null entry, which
						// keeps row and column positions aligned.
						CartesianPoint point = FindEntity(tmpInt, stepListHTable) as CartesianPoint;
						mTemp1.Add(point);
					}
					this.polygon.Add(mTemp1);
				}

				// check
				if (polygon.Count > 0) {
					solved = true; // continue with next
					State = ParseState.Resolved;
					return;
				}
				break;

			case ParseState.Resolved:
				solved = true;
				break;
		}
	}
	#endregion
	#endregion
}
