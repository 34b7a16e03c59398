/*
 * Parses a STEP entity whose value is one parenthesized list of entity references, then links
 * those references to entity lists once the rest of the file is loaded. ResolveValue works as a
 * state machine advanced by repeated calls: the first call turns the text into numeric ids, a
 * later call looks them up, and the Resolved state only reports success. Color and style given to
 * this entity are pushed down to the face bounds found inside the linked lists.
 */
using System.Collections;
using System.Collections.Generic;
using StepTranslator;

//--------------------------------------------------------------------------------------------
internal sealed class StepShellBasedSurfaceModel : StepEntity {

	#region Fields
	/// <summary>
	/// Ids parsed in the Initial state, in file order; -1 marks a token that did not parse as an
	/// integer.
	/// </summary>
	private List<int> _tempItems;
	internal List<StepEntityList> ReferencedEntities;

	/// <summary>
	/// .StepShellBasedSurfaceModel
	/// </summary>
	/// <param name="id"></param>
	/// <param name="type"></param>
	/// <param name="value"></param>
	/// <param name="hashtable"></param>
	public StepShellBasedSurfaceModel(int id, string type, string value, Hashtable hashtable)
		: base(id, type, value, hashtable) {
		_tempItems = null;

		ResolveValue();
	}

	/// <summary>
	/// Copies the stored color into the first three slots of the caller's array and sets the name;
	/// both are left untouched when no color was set, and the array must hold at least three
	/// entries.
	/// </summary>
	public void GetDirection(ref double[] index, ref string name) {
		if (ColorValues != null) {
			index[0] = ColorValues[0];
			index[1] = ColorValues[1];
			index[2] = ColorValues[2];

			name = ColorName;
		}
	}

	public List<int> GetReferenceIds() { return _tempItems; }
	#endregion

	#region .Translate
	/// <summary>
	/// .Translate
	/// </summary>
	internal override void ResolveValue() {
		solved = false;

		switch (State) {
			case ParseState.Initial:
				string txtValue = valueStr;
				string tmpString;

				int i, j;

				// =( Data1 , Data2, .. , DataN) ;
				i = txtValue.IndexOf("(");
				j = txtValue.IndexOf(")");

				_tempItems = new List<int>();

				// Keeps only the text between the first "(" and the first ")", so "(#10,#20)"
				// gives "#10,#20"; nested parentheses are not followed.
				string cutStr = txtValue.Substring(i + 1, j - i - 1);

				tmpString = string.Empty;
				int tmpVale = -1;
				while (cutStr.Length > 0) {
					StepTextParser.ReadToken(ref cutStr, ref tmpString);
					tmpString = tmpString.Trim();
					// Drops the first character, the '#' of a reference such as "#10", leaving
					// "10" for parsing.
					tmpString = tmpString.Remove(0, 1);

					int tRes;
					if (int.TryParse(tmpString, out tRes)) tmpVale = tRes;
					else tmpVale = -1;

					_tempItems.Add(tmpVale);
				}

				solved = false;

				State = ParseState.Linking;
				return;

			case ParseState.Linking:
				ReferencedEntities = new List<StepEntityList>();

				foreach (int tempItem in _tempItems) {
					// An id that is missing or refers to something other than an entity list is
					// added as null.
					StepEntityList item = FindEntity(tempItem, stepListHTable) as StepEntityList;
					ReferencedEntities.Add(item);
				}

				// The entity stays unresolved only when the id list was empty; otherwise a single
				// Linking pass resolves it.
				if (ReferencedEntities.Count > 0) {
					solved = true;
					State = ParseState.Resolved;
					return;
				}

				break;

			case ParseState.Resolved:
				solved = true;
				break;

			default:
				break;
		}
	}
	#endregion

	#region .Color
	/// <summary>
	/// Stores the color and passes it to the referenced face bounds without a color of their own.
	/// </summary>
	internal override void SetColor(double[] color, string name) {
		HasColor = true;
		ColorValues = new double[3];
		ColorValues[0] = color[0];
		ColorValues[1] = color[1];
		ColorValues[2] = color[2];
		ColorName = name;

		if (ReferencedEntities != null) {
			foreach (StepEntityList list in ReferencedEntities) {
				foreach (int id in list.GetItemIds()) {
					// Each item id of each linked list is looked up in the shared table, and ids
					// that are not StepEntity objects are skipped.
					StepEntity entity = stepListHTable[id] as StepEntity;
					if (entity != null) {
						FaceBound bound = entity as FaceBound;
						bool hasOwnColor = false;
						// A bound counts as colored only when all three components differ from -1,
						// so a bound with any component at -1 takes this color.
						if (bound != null && bound.ColorValues[0] != -1d && bound.ColorValues[1] != -1d && bound.ColorValues[2] != -1d) {
							hasOwnColor = true;
						}
						if (bound != null && !hasOwnColor) {
							bound.SetColor(ColorValues, ColorName);
						}
					}
				}
			}
		}
	}

	/// <summary>
	/// Assigns the group to the referenced face bounds.
	/// </summary>
	internal void SetStyle(EntityGroup group) {
		if (ReferencedEntities != null) {
			foreach (StepEntityList list in ReferencedEntities) {
				foreach (int id in list.GetItemIds()) {
					StepEntity entity = stepListHTable[id] as StepEntity;
					if (entity != null) {
						FaceBound bound = entity as FaceBound;
						if (bound != null) {
							// Sets the group on each face bound's loop, replacing any group it
							// had.
							bound.BoundLoop.contextRef = group;
						}
					}
				}
			}
		}
	}
	#endregion
}
