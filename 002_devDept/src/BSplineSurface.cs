/*
 * Reads and writes a B-spline surface entity of the STEP translator. Built from an id, name and
 * value text, it runs ResolveValue. That method is a small state machine: one pass parses the
 * value text into degrees, a grid of control point ids, flags, knot multiplicities and knots, and
 * a later pass swaps the ids for CartesianPoint entities. Expanded knot vectors are either built
 * lazily from the parsed knots and multiplicities or passed in directly. Serialize writes every
 * control point, then one record whose knot data is rebuilt by grouping the expanded knots back
 * into value and multiplicity pairs.
 */
using System;
using System.Collections.Generic;
using System.Collections;

internal sealed class BSplineSurface : StepTranslator.StepEntity
{
 internal BSplineSurface()
 {
 }
 /// <summary>
 /// Runs ResolveValue once, in whatever State the base constructor leaves, so parsing starts as
 /// soon as the entity is created.
 /// </summary>
 internal BSplineSurface(int id, string name, string value, System.Collections.Hashtable entities) : base(id, name, value, entities)
 {
  ResolveValue();
 }
 /// <summary>
 /// Takes already expanded knot vectors, so GetExpandedKnotsU/V return them unchanged as long as
 /// the lists passed are not null; the parsed knot and multiplicity fields stay unset on this path.
 /// </summary>
 internal BSplineSurface(int uDegreeValue, int vDegreeValue, System.Collections.Generic.List<double> knotsU, System.Collections.Generic.List<double> knotsV, System.Collections.Generic.List<System.Collections.Generic.List<StepTranslator.CartesianPoint>> points)
 {
  SetUDegree(uDegreeValue);
  SetVDegree(vDegreeValue);
  expandedKnotsU = knotsU;
  expandedKnotsV = knotsV;
  SetControlPoints(points);
 }
 /// <summary>
 /// Built once and cached: each distinct knot is repeated by its multiplicity, capped by
 /// GetMaxKnotMultiplicity. Example: knots [0, 1] with multiplicities [4, 4] and four rows give
 /// [0,0,0,0,1,1,1,1]. Taking Min of the two counts ignores extra entries in the longer list.
 /// </summary>
 internal System.Collections.Generic.List<double> GetExpandedKnotsU()
 {
  if (expandedKnotsU == null){
   expandedKnotsU = new System.Collections.Generic.List<double>();
   int knotCount = System.Math.Min(uKnots.Count, uMultiplicities.Count);
   int maxMultiplicity = GetMaxKnotMultiplicity(0);
   for (int index = 0; index < knotCount; index++){
    double knot = uKnots[index];
    // The cap only trims: a multiplicity of 5 with 3 rows adds just 3 copies.
    for (int multiplicity = System.Math.Min(uMultiplicities[index], maxMultiplicity), repeat = 1; repeat <= multiplicity; repeat++){
     expandedKnotsU.Add(knot);
    }
   }
  }
  return expandedKnotsU;
 }
 internal void SetExpandedKnotsU(System.Collections.Generic.List<double> value)
 {
  expandedKnotsU = value;
 }
 /// <summary>
 /// Same expansion as the U direction, using the V knots and the column-direction cap.
 /// </summary>
 internal System.Collections.Generic.List<double> GetExpandedKnotsV()
 {
  if (expandedKnotsV == null){
   expandedKnotsV = new System.Collections.Generic.List<double>();
   int knotCount = System.Math.Min(vKnots.Count, vMultiplicities.Count);
   int maxMultiplicity = GetMaxKnotMultiplicity(1);
   for (int index = 0; index < knotCount; index++){
    double knot = vKnots[index];
    for (int multiplicity = System.Math.Min(vMultiplicities[index], maxMultiplicity), repeat = 1; repeat <= multiplicity; repeat++){
     expandedKnotsV.Add(knot);
    }
   }
  }
  return expandedKnotsV;
 }
 internal void SetExpandedKnotsV(System.Collections.Generic.List<double> value)
 {
  expandedKnotsV = value;
 }
 /// <summary>
 /// Direction 0 maps to the number of rows, and any other direction maps to the longest row. For
 /// rows of 3 and 4 ids the cap is 4. With no parsed grid, as after the list constructor, nothing
 /// is capped.
 /// </summary>
 private int GetMaxKnotMultiplicity(int direction)
 {
  // a knot multiplicity never exceeds degree + 1, which never exceeds the control point count in that direction
  if (controlPointIds == null)
  return int.MaxValue;
  if (direction == 0)
  return controlPointIds.Count;
  int max = 0;
  foreach (System.Collections.Generic.List<int> rowIds in controlPointIds){
   max = System.Math.Max(max, rowIds.Count);
  }
  return max;
 }
 internal int GetUDegree()
 {
  return uDegree;
 }
 internal void SetUDegree(int value)
 {
  uDegree = value;
 }
 internal int GetVDegree()
 {
  return vDegree;
 }
 internal void SetVDegree(int value)
 {
  vDegree = value;
 }
 internal System.Collections.Generic.List<System.Collections.Generic.List<StepTranslator.CartesianPoint>> GetControlPoints()
 {
  return controlPoints;
 }
 internal void SetControlPoints(System.Collections.Generic.List<System.Collections.Generic.List<StepTranslator.CartesianPoint>> value)
 {
  controlPoints = value;
 }
 internal override void ResolveValue()
 {
  // solved becomes true only once references have resolved into at least one row, or when the
  // state is already Done.
  solved = false;
  string text, token;
  int endIndex;
  string section;
  int startIndex;
  string field;
  int number, row, column, rowStart;
  System.Collections.Generic.List<int> rowIds;
  int id;
  System.Collections.Generic.List<int> ids;
  System.Collections.Generic.List<StepTranslator.CartesianPoint> rowPoints;
  ParseState state = State;
  switch (state){
  case ParseState.ParseValue:
   // The value text is consumed from the left, so the field order is fixed: u degree, v degree,
   // point grid, form, three flags, u and v multiplicities, u and v knots, knot spec. A degree
   // keeps its prior value if its token is not an integer.
   text = valueStr;
   field = string.Empty;
   StepTextParser.ReadToken(ref text, ref field);
   int parsed;
   if (int.TryParse(field, out parsed))
   uDegree = parsed;
   StepTextParser.ReadToken(ref text, ref field);
   if (int.TryParse(field, out parsed))
   vDegree = parsed;
   // The grid spans from the first opening delimiter to the first closing one, with a second
   // closing form tried if the first is absent; the substring length includes the character at
   // endIndex.
   startIndex = text.IndexOf(StringLookup.Get(1484106139));
   endIndex = text.IndexOf(StringLookup.Get(1484106422));
   if (endIndex < 0)
   endIndex = text.IndexOf(StringLookup.Get(1484106425));
   controlPointIds = new System.Collections.Generic.List<System.Collections.Generic.List<int>>();
   section = text.Substring(startIndex + 1, endIndex - startIndex);
   token = string.Empty;
   number = -1;
   int rowEnd;
   string rowText;
   int closeIndex;
   // Each pass takes one row between the row delimiters, then drops the section up to and
   // including that row's closing delimiter, until nothing is left.
   while (section.Length > 0){
    rowStart = section.IndexOf(StringLookup.Get(1484106139));
    rowEnd = section.IndexOf(StringLookup.Get(1484106115));
    rowIds = new System.Collections.Generic.List<int>();
    rowText = section.Substring(rowStart + 1, rowEnd - rowStart - 1);
    while (rowText.Length > 0){
     StepTextParser.ReadToken(ref rowText, ref token);
     token = token.Trim();
     // The first character of each trimmed token is stripped before parsing. An id that fails to
     // parse is stored as -1, so the row keeps its length.
     token = token.Remove(0, 1);
     if (int.TryParse(token, out number))
     id = number;
     else
     id = -1;
     rowIds.Add(id);
    }
    controlPointIds.Add(rowIds);
    closeIndex = section.IndexOf(StringLookup.Get(1484106115));
    section = section.Remove(0, closeIndex + 1);
   }
   // Skips the grid's closing characters, three in all, so that the next token read is the form.
   text = text.Remove(0, endIndex + 3);
   StepTextParser.ReadToken(ref text, ref field);
   surfaceForm = field;
   StepTextParser.ReadToken(ref text, ref field);
   // Each flag is true only when its token equals the looked-up literal; any other token gives
   // false.
   if (field == StringLookup.Get(1484106403))
   uClosed = true;
   else
   uClosed = false;
   StepTextParser.ReadToken(ref text, ref field);
   if (field == StringLookup.Get(1484106403))
   vClosed = true;
   else
   vClosed = false;
   StepTextParser.ReadToken(ref text, ref field);
   if (field == StringLookup.Get(1484106403))
   selfIntersect = true;
   else
   selfIntersect = false;
   // A token that fails int.TryParse adds 0, because TryParse sets its out value to 0 on failure.
   uMultiplicities = new System.Collections.Generic.List<int>();
   startIndex = text.IndexOf(StringLookup.Get(1484106139));
   endIndex = text.IndexOf(StringLookup.Get(1484106115));
   section = text.Substring(startIndex + 1, endIndex - startIndex - 1);
   while (section.Length > 0){
    StepTextParser.ReadToken(ref section, ref token);
    token = token.Trim();
    int.TryParse(token, out number);
    uMultiplicities.Add(number);
   }
   // Drops the closing delimiter and one more character, so the next list search starts after this
   // list.
   text = text.Remove(0, endIndex + 2);
   vMultiplicities = new System.Collections.Generic.List<int>();
   startIndex = text.IndexOf(StringLookup.Get(1484106139));
   endIndex = text.IndexOf(StringLookup.Get(1484106115));
   section = text.Substring(startIndex + 1, endIndex - startIndex - 1);
   while (section.Length > 0){
    StepTextParser.ReadToken(ref section, ref token);
    token = token.Trim();
    int.TryParse(token, out number);
    vMultiplicities.Add(number);
   }
   text = text.Remove(0, endIndex + 2);
   uKnots = new System.Collections.Generic.List<double>();
   startIndex = text.IndexOf(StringLookup.Get(1484106139));
   endIndex = text.IndexOf(StringLookup.Get(1484106115));
   section = text.Substring(startIndex + 1, endIndex - startIndex - 1);
   while (section.Length > 0){
    StepTextParser.ReadToken(ref section, ref token);
    token = token.Trim();
    double uKnot;
    devDept.Geometry.Utility.DoubleTryParse(token, out uKnot);
    uKnots.Add(uKnot);
   }
   text = text.Remove(0, endIndex + 2);
   vKnots = new System.Collections.Generic.List<double>();
   startIndex = text.IndexOf(StringLookup.Get(1484106139));
   endIndex = text.IndexOf(StringLookup.Get(1484106115));
   section = text.Substring(startIndex + 1, endIndex - startIndex - 1);
   while (section.Length > 0){
    StepTextParser.ReadToken(ref section, ref token);
    token = token.Trim();
    double vKnot;
    devDept.Geometry.Utility.DoubleTryParse(token, out vKnot);
    vKnots.Add(vKnot);
   }
   text = text.Remove(0, endIndex + 2);
   StepTextParser.ReadToken(ref text, ref field);
   knotSpec = field;
   // The state moves on but solved stays false, so ResolveValue must be called again to resolve
   // the points.
   solved = false;
   State = ParseState.ResolveReferences;
   break;
  case ParseState.ResolveReferences:
   // Rebuilds a point grid with the same shape as the id grid. The as cast stores null for any
   // entity that is not a CartesianPoint.
   controlPoints = new System.Collections.Generic.List<System.Collections.Generic.List<StepTranslator.CartesianPoint>>();
   StepTranslator.CartesianPoint point;
   for (row = 0; row < controlPointIds.Count; row++){
    ids = controlPointIds[row];
    rowPoints = new System.Collections.Generic.List<StepTranslator.CartesianPoint>();
    for (column = 0; column < ids.Count; column++){
     number = ids[column];
     point = FindEntity(number, stepListHTable) as StepTranslator.CartesianPoint;
     rowPoints.Add(point);
    }
    controlPoints.Add(rowPoints);
   }
   // An empty grid leaves the state at ResolveReferences, so a later call resolves again.
   if (controlPoints.Count > 0){
    solved = true;
    State = ParseState.Done;
   }
   break;
  case ParseState.Done:
   solved = true;
   break;
  }
 }
 /// <summary>
 /// Writes each control point first and collects the ids returned, then builds and writes this
 /// surface's record and returns its id. Every row is read to the length of the first row, so the
 /// grid must be rectangular and non-empty, or indexing throws.
 /// </summary>
 internal int Serialize()
 {
  string record;
  int row, column;
  string pointsText;
  System.Collections.Generic.List<System.Collections.Generic.List<int>> pointIds;
  System.Collections.Generic.List<int> rowIds;
  string uClosedText, vClosedText, selfIntersectText;
  string header = System.Convert.ToString(uDegree) + StringLookup.Get(1484093741) + System.Convert.ToString(vDegree) + StringLookup.Get(1484093741);
  pointsText = string.Empty;
  pointIds = new System.Collections.Generic.List<System.Collections.Generic.List<int>>();
  int rowCount = controlPoints.Count;
  int columnCount = controlPoints[0].Count;
  int pointId;
  for (row = 0; row < rowCount; row++){
   rowIds = new System.Collections.Generic.List<int>();
   for (column = 0; column < columnCount; column++){
    pointId = StepTranslator.CartesianPoint.WriteCoordinates3D(controlPoints[row][column].Coordinates);
    rowIds.Add(pointId);
   }
   pointIds.Add(rowIds);
  }
  string listText = string.Empty;
  StepTextParser.WriteList(pointIds, ref listText);
  pointsText += listText;
  // The form and the three flags are written as fixed looked-up literals, whatever the parsed
  // fields hold.
  string formText = StringLookup.Get(1484118387);
  uClosedText = string.Empty;
  uClosedText = StringLookup.Get(1484118377);
  vClosedText = string.Empty;
  vClosedText = StringLookup.Get(1484118377);
  selfIntersectText = string.Empty;
  selfIntersectText = StringLookup.Get(1484118377);
  string knotText = string.Empty;
  // Knot data comes from the expanded knots, so a surface built from lists and one parsed from
  // text serialize the same way.
  AppendKnotData(ref knotText);
  record = string.Empty;
  int id = ReportWriter.BeginEntity(StringLookup.Get(1484115042), ref record);
  record += header;
  record += pointsText;
  record += formText;
  record += uClosedText;
  record += vClosedText;
  record += selfIntersectText;
  record += knotText;
  // The parts are appended in the order ResolveValue reads them back.
  record += StepTextParser.EntityTerminator;
  ReportWriter.GetWriter().WriteLine(record);
  return id;
 }
 /// <summary>
 /// Appends u multiplicities, v multiplicities, u knots and v knots with a separator between each,
 /// then a closing literal with no separator before it. The two passes use
 /// CollectKnotMultiplicities so that each multiplicity lines up with its knot.
 /// </summary>
 private void AppendKnotData(ref string text)
 {
  string uMultiplicityText, vMultiplicityText, uKnotText;
  System.Collections.Generic.List<int> uMultiplicityValues;
  System.Collections.Generic.List<double> uKnotValues;
  System.Collections.Generic.List<int> vMultiplicityValues;
  System.Collections.Generic.List<double> vKnotValues;
  System.Collections.Generic.List<MeasuredValue> uGroups = new System.Collections.Generic.List<MeasuredValue>();
  CollectKnotMultiplicities(0, ref uGroups);
  uMultiplicityValues = new System.Collections.Generic.List<int>();
  uKnotValues = new System.Collections.Generic.List<double>();
  foreach (MeasuredValue group in uGroups){
   uKnotValues.Add(group.Amount);
   uMultiplicityValues.Add(group.Steps);
  }
  uMultiplicityText = string.Empty;
  StepTextParser.WriteList(uMultiplicityValues, ref uMultiplicityText);
  uMultiplicityText += StepTextParser.ListSeparator;
  text = text + uMultiplicityText;
  System.Collections.Generic.List<MeasuredValue> vGroups = new System.Collections.Generic.List<MeasuredValue>();
  CollectKnotMultiplicities(1, ref vGroups);
  vMultiplicityValues = new System.Collections.Generic.List<int>();
  vKnotValues = new System.Collections.Generic.List<double>();
  foreach (MeasuredValue group in vGroups){
   vKnotValues.Add(group.Amount);
   vMultiplicityValues.Add(group.Steps);
  }
  vMultiplicityText = string.Empty;
  StepTextParser.WriteList(vMultiplicityValues, ref vMultiplicityText);
  vMultiplicityText += StepTextParser.ListSeparator;
  text = text + vMultiplicityText;
  uKnotText = string.Empty;
  StepTextParser.WriteList(uKnotValues, ref uKnotText);
  uKnotText += StepTextParser.ListSeparator;
  text = text + uKnotText;
  string vKnotText = string.Empty;
  StepTextParser.WriteList(vKnotValues, ref vKnotText);
  text = text + vKnotText;
  text = text + StringLookup.Get(1484106339);
 }
 /// <summary>
 /// Counts runs of knots that lie within Tolerance of the next one and emits a group when the next
 /// differs. The last knot is compared with the first. Example: [0,0,0,1,1,1] gives (0,3) and then
 /// (1,3), since the final 1 differs from knots[0] = 0. If all knots are equal, no group is
 /// emitted. Any direction other than 0 or 1 yields no knots and no groups.
 /// </summary>
 private void CollectKnotMultiplicities(int direction, ref System.Collections.Generic.List<MeasuredValue> groups)
 {
  System.Collections.Generic.List<double> knots = new System.Collections.Generic.List<double>();
  if (direction == 0)
  knots = GetExpandedKnotsU();
  else
  if (direction == 1)
  knots = GetExpandedKnotsV();
  int count = knots.Count;
  int multiplicity = 0;
  for (int index = 0; index < count; index++){
   double current = knots[index];
   double next;
   if (index == count - 1)
   next = knots[0];
   else
   next = knots[index + 1];
   if (System.Math.Abs(current - next) < StepTextParser.Tolerance)
   multiplicity++;
   else{
    multiplicity++;
    MeasuredValue group = default(MeasuredValue);
    group.Amount = current;
    group.Steps = multiplicity;
    groups.Add(group);
    multiplicity = 0;
   }
  }
 }
 /// <summary>
 /// -1 until parsed or set.
 /// </summary>
 private int uDegree = -1;
 private int vDegree = -1;
 /// <summary>
 /// Outer list holds rows, which is direction 0 for the multiplicity cap; inner lists hold entity
 /// ids, or -1 where a token could not be parsed.
 /// </summary>
 private System.Collections.Generic.List<System.Collections.Generic.List<int>> controlPointIds;
 private string surfaceForm;
 private bool uClosed;
 private bool vClosed;
 private bool selfIntersect;
 /// <summary>
 /// Distinct knots and their multiplicities, filled only when parsing from text.
 /// </summary>
 private System.Collections.Generic.List<int> uMultiplicities;
 private System.Collections.Generic.List<int> vMultiplicities;
 private System.Collections.Generic.List<double> uKnots;
 private System.Collections.Generic.List<double> vKnots;
 /// <summary>
 /// Lazily built caches; once they are set, the parsed knots are no longer read.
 /// </summary>
 private System.Collections.Generic.List<double> expandedKnotsU;
 private System.Collections.Generic.List<double> expandedKnotsV;
 private string knotSpec;
 private System.Collections.Generic.List<System.Collections.Generic.List<StepTranslator.CartesianPoint>> controlPoints;
}
