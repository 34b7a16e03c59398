/*
 * Holds a bounded curve for STEP data, which is one of three kinds: a B-spline with knots, a
 * quasi-uniform curve, or a surface curve that refers to a surface and a list of curves. A record
 * is read in two passes of ResolveValue. The Initial pass cuts the record text into degree,
 * control point ids, knot multiplicities, knot values and weights, or into a surface id and curve
 * ids, and sets State to Parsed. A later Parsed pass looks those ids up in stepListHTable and sets
 * State to Resolved once all needed entities are found. The public constructor builds a curve
 * directly from a degree, a full knot list and 4D points, and WriteToStream turns the curve back
 * into STEP records and returns the id of the curve record.
 */
using System;
using System.Collections.Generic;
using devDept.Geometry;
using System.Globalization;
using System.Collections;

namespace StepTranslator
{
    /// <summary>
    /// State, valueStr, solved and stepListHTable are used throughout but not declared here; they
    /// come from StepEntity.
    /// </summary>
    public class BoundedCurve : StepEntity
    {
        #region member variables
        /// <summary>
        /// These are the keys searched for in the record text to find each section. UpdateKeywords
        /// replaces all six with another set when StepTextParser.cvi is true, so these first values
        /// apply only when it is false.
        /// </summary>
        string headerKey = StringLookup.fiz(1484106110);
        string surfaceCurveKey = StringLookup.fiz(1484104200);
        string knotsKey = StringLookup.fiz(1484104932);
        string weightsKey = StringLookup.fiz(1484106005);
        string weightsEndKey = StringLookup.fiz(1484105995);
        string quasiUniformKey = StringLookup.fiz(1484104306);

        /// <summary>
        /// ResolveValue sets this to the branch that matched. It stays Unknown for curves built by
        /// the public constructor or for records where no key matched.
        /// </summary>
        boundedCurveIsOfType curveType = boundedCurveIsOfType.Unknown;
        /// <summary>
        /// Both spline branches read this from the first value of the record. It is -1 from the
        /// STEP constructor until parsing runs, and 0 when that value is not an integer.
        /// </summary>
        int degree;  // самое высокое значение степени
        /// <summary>
        /// These are distinct knot values, paired by position with knotMultiplicities; ExpandKnots
        /// repeats each one by its multiplicity.
        /// </summary>
        List<double> knotValues;  // узлы (значения)
        List<CartesianPoint> controlPoints;  // управляющие точки
        /// <summary>
        /// <v-2>Вещественные веса для точек.</v-2>
        /// <en>Real weights for points.</en>
        /// </summary>
        internal List<double> weights;
        /// <summary>
        /// Holds the entity ids of the points. An item that fails to parse is stored as -1. The
        /// Parsed pass checks whether this is null to choose between the spline path and the
        /// surface-curve path.
        /// </summary>
        List<int> controlPointIds;  // индексы для управляющих точек
        /// <summary>
        /// Only SetKnots and the B-spline-with-knots branch fill this. The quasi-uniform branch
        /// leaves it null, and KnotsFitControlPoints treats null as fitting.
        /// </summary>
        List<int> knotMultiplicities;  // индексы для узлов (значения повторов) 
        /// <summary>
        /// Only the B-spline-with-knots branch sets this, to the text from a looked-up marker to
        /// the end of the knot section.
        /// </summary>
        string knotSpec;
        /// <summary>
        /// When true, WriteToStream uses the quasi-uniform layout, which writes no knot lists.
        /// </summary>
        bool isQuasi = false;
        /// <summary>
        /// Set by the surface-curve branch. WriteToStream then writes surface and curve references
        /// instead of points, knots and weights.
        /// </summary>
        bool isSurfaceCurve = false;

        /// <summary>
        /// Read by the surface-curve branch. The Parsed pass turns it into surface through
        /// FindEntity.
        /// </summary>
        internal int surfaceId;
        internal StepEntity surface = null;
        /// <summary>
        /// Hold the curve ids read from the surface-curve list and the entities found for them. An
        /// entry in curves can be null when its id was not found.
        /// </summary>
        internal List<int> curveIds = null;
        internal List<StepEntity> curves = null;

        #endregion

        /// <summary>
        /// Records the kind of record ResolveValue found. The knots key is checked first, so a
        /// record that contains it is typed BSplineCurveWithKnots even when other keys also appear.
        /// </summary>
        public enum boundedCurveIsOfType
        {
            Unknown,
            BSplineCurveWithKnots,
            QuasiUniformCurve,
            SurfaceCurve
        }
        /// <summary>
        /// The setter lets callers replace the kind that ResolveValue detected.
        /// </summary>
        public boundedCurveIsOfType boundCurveIsType
        {
            get { return curveType; }
            set { curveType = value; }
        }

        /// <summary>
        /// True only after the quasi-uniform branch of ResolveValue has run.
        /// </summary>
        public bool IsQuasiCurve
        {
            get { return isQuasi; }
        }

        #region public methods

        /// <summary>
        /// <v-2>Получить страндартную STEP сущность для Bounded Curve.</v-2>
        /// <en>Creates a bounded curve from its degree, knots and control points.</en>
        /// </summary>
        /// <param name="deg">
        /// <v-2>Степень кривой.</v-2>
        /// <en>The order of this spline segment.</en>
        /// </param>
        /// <param name="knots">
        /// <v-2>Список вещественных значений неповторяющихся узлов.</v-2>
        /// <en>List of the value of unique knots.</en>
        /// </param>
        /// <param name="ctrlPts">
        /// <v-2>Список управляющих точек. Количество элементов должно быть больше deg + 1.
        /// Все элементы должны иметь размерность 4, и быть задекартированными.</v-2>
        /// <en>The list of control points must have n ≥ deg + 1 items. All the items should have 4 dimensions and rationalized.</en>
        /// </param>
        public BoundedCurve(int deg, List<double> knots, List<StepPoint> ctrlPts)
        {
            // Points are copied into new CartesianPoint objects, weights come from the fourth
            // coordinate, and SetKnots groups the full knot list into pairs. For example, knots
            // 0,0,0,1,1,1 become values 0,1 with multiplicities 3,3. When ctrlPts is empty the
            // loop never runs and weights stays null.
            degree = deg;

            controlPoints = new List<CartesianPoint>();
            foreach (StepPoint cp in ctrlPts)
            {
                controlPoints.Add(new CartesianPoint(cp.Coordinates));  // Копируем точки с учетом рациональности.
                // SetWeights rebuilds the whole weight list from ctrlPts on each pass, so after
                // the loop there is one weight per point, read from index 3.
                SetWeights(ctrlPts);
            }
            SetKnots(knots);
        }
        #endregion

        #region internal constructor & methods

        /// <summary>
        /// Every field keeps its declared default, and no record text is parsed.
        /// </summary>
        internal BoundedCurve()
        {
        }

        /// <summary>
        /// <v-2>Конструктор по записи STEP.</v-2>
        /// <en>Constructor from a STEP record.</en>
        /// </summary>
        internal BoundedCurve(int id, string entName, System.Collections.Hashtable entAttribList)
              :
                base(id, StringLookup.fiz(1484110541), entName, entAttribList)
        {
            // Clears all parsed data before the Initial pass. This one call only parses the text,
            // so a later ResolveValue call is needed for the Parsed pass to look up the referenced
            // entities.
            degree = -1;
            controlPointIds = null; knotMultiplicities = null; knotValues = null; controlPoints = null;
            weights = null;
            isQuasi = false;
            isSurfaceCurve = false;
            
            ResolveValue();
        }


        /// <summary>
        /// Returns the list itself, not a copy. After a Parsed pass the list can hold null entries
        /// for points that were not found.
        /// </summary>
        internal List<CartesianPoint> GetControlPoints()
        {
            return controlPoints;
        }


        /// <summary>
        /// Rebuilds the full knot vector by repeating each value by its multiplicity. For example,
        /// values 0,0.5,1 with multiplicities 3,1,3 give 0,0,0,0.5,1,1,1. Extra entries in the
        /// longer list are ignored, a multiplicity of zero or less adds nothing, and a null list
        /// throws on Count.
        /// </summary>
        internal List<double> ExpandKnots()
        {
            int i, j;
            List<double> result = new List<double>();
            int count = Math.Min(knotValues.Count, knotMultiplicities.Count);
            for (i = 0; i < count; i++)
            {
                double temp = knotValues[i];
                int ind = knotMultiplicities[i];
                for (j = 1; j <= ind; j++)
                {
                    result.Add(temp);
                }
            }
            return result;
        }

        internal int GetDegree()
        {
            return degree;
        }

        /// <summary>
        /// Called at the start of the Initial pass. Once the keys are switched they are not
        /// switched back when cvi is false.
        /// </summary>
        private void UpdateKeywords()
        {
            if (StepTextParser.cvi)
            {
                headerKey = StringLookup.fiz(1484106029);
                surfaceCurveKey = StringLookup.fiz(1484106193);
                knotsKey = StringLookup.fiz(1484106180);
                weightsKey = StringLookup.fiz(1484106184);
                weightsEndKey = StringLookup.fiz(1484106237);
                quasiUniformKey = StringLookup.fiz(1484106208);
            }
        }

        /// <summary>
        /// <v-2>Анализ BoundedCurve.</v-2>
        /// <en>Analysis BoundedCurve.</en>
        /// </summary>
        internal override void ResolveValue()
        {
            // Each call clears solved. Only the Resolved case, or a successful lookup in the
            // Parsed case, sets it again.
            solved = false;
            switch (State)
            {
                case ParseState.Initial:
                    UpdateKeywords();
                    string temp = this.valueStr, keyValue;
                    int ind;

                    // Drops everything up to and including the header key. Without a header, the
                    // text is cut to start at the surface-curve key, and the key itself is kept so
                    // the later Contains check still finds it.
                    keyValue = headerKey;
                    ind = temp.IndexOf(keyValue);
                    if (ind != -1)
                    {
                        temp = temp.Remove(0, ind);
                        temp = temp.Remove(0, keyValue.Length);
                    }
                    else
                    {
                        keyValue = surfaceCurveKey;
                        ind = temp.IndexOf(keyValue);
                        temp = temp.Remove(0, ind);
                    }
                    string nums, degreeStr, weightsStr, multiplStr, knotsStr;

                    // Keys are tested in a fixed order: knots, then quasi-uniform, then surface
                    // curve. The first key found decides the branch.
                    keyValue = knotsKey;
                    if (temp.Contains(keyValue))  // bsp_curve_with_knots
                    {
                        boundCurveIsType = boundedCurveIsOfType.BSplineCurveWithKnots;

                        ind = temp.IndexOf(keyValue);
                        // When the key is at position 0 there is nothing before it to read, so
                        // parsing is skipped and State stays Initial.
                        if (ind > 0)
                        {
                            // nums is the text before the knots key. degreeStr is the text after
                            // it up to a looked-up marker, and the multiplicity list, the knot
                            // list and knotSpec are all read from it below. weightsStr is the text
                            // between the weights key and its end key.
                            nums = temp.Substring(0, ind);
                            temp = temp.Remove(0, ind + keyValue.Length);
                            keyValue = StringLookup.fiz(1484106135);
                            ind = temp.IndexOf(keyValue);
                            degreeStr = temp.Substring(0, ind);
                            keyValue = weightsKey;
                            ind = temp.IndexOf(keyValue);
                            temp = temp.Remove(0, ind + keyValue.Length);
                            ind = temp.IndexOf(weightsEndKey);
                            weightsStr = temp.Substring(0, ind);  // Инфо о весах.

                            nums = StepTextParser.cvk(nums);
                            degreeStr = StepTextParser.cvk(degreeStr);
                            weightsStr = StepTextParser.cvk(weightsStr);

                            string idString = string.Empty;
                            // The idString that StepTextParser.cvk yields from nums is parsed as
                            // the degree. Text that is not an integer gives 0.
                            StepTextParser.cvk(ref nums, ref idString);
                            int nId;
                            System.Int32.TryParse(idString, out nId);
                            degree = nId;

                            int start, finish;
                            // The control point references lie strictly between the first two
                            // looked-up delimiters. For example, start 4 and finish 10 take the
                            // five characters at positions 5 to 9.
                            ind = nums.IndexOf(StringLookup.fiz(1484106139));
                            start = ind;  // start - strt_index.
                            ind = nums.IndexOf(StringLookup.fiz(1484106115));
                            finish = ind;  // finish - fin_index.
                            controlPointIds = new List<int>();
                            string temp2 = nums.Substring(start + 1, finish - start - 1);
                            string number = string.Empty;
                            while (temp2.Length > 0)
                            {
                                StepTextParser.cvk(ref temp2, ref number);
                                number = number.Trim();
                                // The first character of each item is dropped before parsing, as
                                // with the prefix of a STEP reference such as #12. An item that
                                // still fails to parse is stored as -1, which keeps the positions
                                // aligned.
                                number = number.Remove(0, 1);
                                if (System.Int32.TryParse(number, out nId))
                                {
                                    ind = nId;
                                }
                                else
                                {
                                    ind = -1;
                                }
                                controlPointIds.Add(ind);
                            }

                            // Skips past the closing delimiter. The three values after it are
                            // taken only to move through nums and are not stored.
                            nums = nums.Remove(0, finish + 1);
                            StepTextParser.cvk(ref nums, ref idString);  // curve_points_entitity.
                            StepTextParser.cvk(ref nums, ref idString);  // curve_form.
                            StepTextParser.cvk(ref nums, ref idString);  // closed flag.

                            // Multiplicities come from the first delimited list in degreeStr, and
                            // an item that does not parse is added as 0.
                            knotMultiplicities = new List<int>();
                            start = degreeStr.IndexOf(StringLookup.fiz(1484106139));
                            finish = degreeStr.IndexOf(StringLookup.fiz(1484106115));
                            temp2 = degreeStr.Substring(start + 1, finish - start - 1);
                            while (temp2.Length > 0)
                            {
                                StepTextParser.cvk(ref temp2, ref number);
                                number = number.Trim();
                                Int32.TryParse(number, out nId);
                                knotMultiplicities.Add(nId);
                            }
                            // Cutting up to the first closing delimiter makes the knot value list
                            // the next delimited list.
                            degreeStr = degreeStr.Remove(0, finish + 1);

                            // Each item adds one entry, so knotValues lines up with
                            // knotMultiplicities by position.
                            knotValues = new List<double>();
                            start = degreeStr.IndexOf(StringLookup.fiz(1484106139));
                            finish = degreeStr.IndexOf(StringLookup.fiz(1484106115));
                            temp2 = degreeStr.Substring(start + 1, finish - start - 1);
                            while (temp2.Length > 0)
                            {
                                StepTextParser.cvk(ref temp2, ref number);
                                number = number.Trim();
                                Double rVal;
                                devDept.Geometry.Utility.DoubleTryParse(number, out rVal);
                                knotValues.Add(rVal);
                            }
                            degreeStr = degreeStr.Remove(0, finish + 1);
                            ind = degreeStr.IndexOf(StringLookup.fiz(1484085339));
                            idString = degreeStr.Substring(ind);
                            knotSpec = idString;

                            // Weights come from weightsStr in the same way, one entry per item in
                            // order.
                            weights = new List<double>();
                            start = weightsStr.IndexOf(StringLookup.fiz(1484106139));
                            finish = weightsStr.IndexOf(StringLookup.fiz(1484106115));
                            temp2 = weightsStr.Substring(start + 1, finish - start - 1);
                            while (temp2.Length > 0)
                            {
                                StepTextParser.cvk(ref temp2, ref number);
                                number = number.Trim();
                                Double rVal;
                                devDept.Geometry.Utility.DoubleTryParse(number, out rVal);
                                weights.Add(rVal);
                            }

                            // The record is parsed but not solved, because the point ids still
                            // have to be looked up on a later call.
                            solved = false;
                            State = ParseState.Parsed;
                            return;
                        }
                    }
                    else if (temp.Contains(quasiUniformKey))  // quasi_uniform_curve
                    {
                        isQuasi = true;
                        boundCurveIsType = boundedCurveIsOfType.QuasiUniformCurve;

                        // This layout has no knot lists. nums is the text before a looked-up
                        // marker, and knotsStr takes the text between the weights key and its end
                        // key, which fills weights below.
                        keyValue = StringLookup.fiz(1484106135);
                        ind = temp.IndexOf(keyValue);
                        if (ind > 0)
                        {
                            nums = temp.Substring(0, ind);
                            temp = temp.Remove(0, ind + keyValue.Length);
                            keyValue = quasiUniformKey;
                            ind = temp.IndexOf(keyValue);
                            multiplStr = temp.Substring(0, ind);
                            keyValue = weightsKey;
                            ind = temp.IndexOf(keyValue);
                            temp = temp.Remove(0, ind + keyValue.Length);
                            ind = temp.IndexOf(weightsEndKey);
                            knotsStr = temp.Substring(0, ind);

                            // Only nums and knotsStr are used further, and degree is read from
                            // nums as in the knots branch.
                            nums = StepTextParser.cvk(nums);
                            knotsStr = StepTextParser.cvk(knotsStr);

                            string idString = string.Empty;
                            StepTextParser.cvk(ref nums, ref idString);
                            int nId;
                            System.Int32.TryParse(idString, out nId);
                            degree = nId;

                            int start, finish;
                            start = nums.IndexOf(StringLookup.fiz(1484106139));
                            finish = nums.IndexOf(StringLookup.fiz(1484106115));
                            controlPointIds = new List<int>();
                            string temp2 = nums.Substring(start + 1, finish - start - 1);
                            string number = string.Empty;
                            while (temp2.Length > 0)
                            {
                                StepTextParser.cvk(ref temp2, ref number);
                                number = number.Trim();
                                number = number.Remove(0, 1);
                                if (System.Int32.TryParse(number, out nId))
                                {
                                    ind = nId;
                                }
                                else
                                {
                                    ind = -1;
                                }
                                controlPointIds.Add(ind);
                            }

                            // As in the knots branch, the three values after the point list are
                            // skipped and not stored.
                            nums = nums.Remove(0, finish + 1);
                            StepTextParser.cvk(ref nums, ref idString);  // entitity curve.
                            StepTextParser.cvk(ref nums, ref idString);  // parameter_specification.
                            StepTextParser.cvk(ref nums, ref idString);  // closed flag.

                            weights = new List<double>();
                            start = knotsStr.IndexOf(StringLookup.fiz(1484106139));
                            finish = knotsStr.IndexOf(StringLookup.fiz(1484106115));
                            temp2 = knotsStr.Substring(start + 1, finish - start - 1);
                            while (temp2.Length > 0)
                            {
                                StepTextParser.cvk(ref temp2, ref number);
                                number = number.Trim();
                                double rVal;
                                // Parsing uses invariant culture, so the decimal separator is
                                // always a dot, and a value that fails to parse is added as 0.
                                double.TryParse(number, System.Globalization.NumberStyles.Float, System.Globalization.NumberFormatInfo.InvariantInfo, out rVal);
                                weights.Add(rVal);
                            }

                            solved = false;
                            State = ParseState.Parsed;
                            return;
                        }
                    }
                    else if (temp.Contains(surfaceCurveKey))  // SURFACE_CURVE.
                    {
                        // The first item taken from temp holds the surface reference. Text up to
                        // the first opening delimiter and the prefix character after it are
                        // removed, and a failed parse leaves surfaceId at 0.
                        isSurfaceCurve = true;
                        string temp2 = string.Empty;
                        StepTextParser.cvk(ref temp, ref temp2);
                        ind = temp2.IndexOf(StringLookup.fiz(1484106139));
                        temp2 = temp2.Remove(0, ind + 1);
                        temp2 = temp2.Trim();
                        temp2 = temp2.Remove(0, 1);
                        Int32 tempID;
                        System.Int32.TryParse(temp2, out tempID);
                        surfaceId = tempID;

                        int start, finish;
                        // The curve references come from the first delimited list still left in
                        // temp. Each is stored as an id, or as -1 when it fails to parse.
                        start = temp.IndexOf(StringLookup.fiz(1484106139));  // start - strt_index.
                        finish = temp.IndexOf(StringLookup.fiz(1484106115));  // finish - fin_index.

                        curveIds = new List<int>();
                        string tmp3 = temp.Substring(start + 1, finish - start - 1);
                        string number = string.Empty;
                        tempID = -1;
                        while (tmp3.Length > 0)
                        {
                            StepTextParser.cvk(ref tmp3, ref number);
                            number = number.Trim();
                            number = number.Remove(0, 1);
                            if (System.Int32.TryParse(number, out tempID))
                            {
                                ind = tempID;
                            }
                            else
                            {
                                ind = -1;
                            }
                            curveIds.Add(ind);
                        }
                        solved = false;
                        State = ParseState.Parsed; return;
                    }
                    break;
                case ParseState.Parsed:
                    // The list is rebuilt on every Parsed call, so a retry starts empty. Points
                    // not found are still added as null to keep positions aligned with
                    // controlPointIds.
                    controlPoints = new List<CartesianPoint>();
                    if (controlPointIds != null)
                    {
                        bool allFound = true;
                        for (int i = 0; i < controlPointIds.Count; i++)
                        {
                            ind = controlPointIds[i];
                            CartesianPoint cp = FindEntity(ind, stepListHTable) as CartesianPoint;
                            if (cp == null) allFound = false;
                            controlPoints.Add(cp);
                        }
                        // The record becomes Resolved only when at least one point was looked up,
                        // every point was found, there is one weight per point, and the knot
                        // multiplicities fit the point count. Otherwise it stays Parsed with solved
                        // false, and a later call looks the points up again.
                        if (allFound && (controlPoints.Count > 0) && (weights.Count == controlPoints.Count) && KnotsFitControlPoints())
                        {
                            solved = true; State = ParseState.Resolved; return;
                        }
                    }
                    else
                    {
                        // Without point ids, the record came from the surface-curve branch. It
                        // becomes Resolved once the surface is found and there is at least one
                        // curve id, even when some curve lookups return null.
                        surface = FindEntity(surfaceId, stepListHTable);
                        curves = new List<StepEntity>();
                        for (int i = 0; i < curveIds.Count; i++)
                        {
                            ind = curveIds[i];
                            StepEntity entity = FindEntity(ind, stepListHTable);
                            curves.Add(entity);
                            if (surface != null && curves != null)
                            {
                                solved = true; State = ParseState.Resolved;
                            }
                        }
                        return;
                    }
                    break;

                // The record is already resolved, so this only sets solved again after it was
                // cleared at the top.
                case ParseState.Resolved:
                    solved = true;
                    break;
            }
        }

        #endregion

        #region private methods

        /// <summary>
        /// Sums the multiplicities in a long and accepts the result when the total is at most
        /// points + degree + 1. For example, degree 3 with 4 points allows 8, so multiplicities 4,4
        /// pass and 4,1,4 (total 9) fail. Any negative multiplicity fails, and a null list passes.
        /// </summary>
        private bool KnotsFitControlPoints()
        {
            if (knotMultiplicities == null) return true;
            long total = 0;
            foreach (int m in knotMultiplicities)
            {
                if (m < 0) return false;
                total += m;
            }
            return total <= (long)controlPoints.Count + degree + 1;
        }


        /// <summary>
        /// knots - LIST значений всех узлов кривой.
        /// </summary>
        private void SetKnots(List<double> knots)
        {
            // Replaces knotValues and knotMultiplicities with the pairs from GroupKnots, in order.
            List<int> tempMultipls;
            List<double> tempKnots;

            List<MeasuredValue> lTemp = new List<MeasuredValue>();
            GroupKnots(knots, ref lTemp);
            tempMultipls = new List<int>();
            tempKnots = new List<double>();
            foreach (MeasuredValue s in lTemp)
            {
                tempKnots.Add(s.Amount);
                tempMultipls.Add(s.Steps);
            }
            knotValues = tempKnots;
            knotMultiplicities = tempMultipls;
        }

        /// <summary>
        /// Turns a full knot list into (value, multiplicity) pairs. Consecutive knots closer than
        /// StepTextParser.Tolerance count as one value. For example, 0,0,0,1,1,1 gives (0,3),(1,3). The
        /// last knot is compared with the first. An empty list adds nothing.
        /// </summary>
        private void GroupKnots(List<double> knots, ref List<MeasuredValue> a)
        {
            int nLength = knots.Count;
            int nKeyVal = 0;

            for (int i = 0; i < nLength; i++)
            {
                double currKnot = knots[i];
                double nextKnot;
                // When the last knot is within Tolerance of the first, as with 1,1,1, no pair is
                // added for the final run.
                if (i == nLength - 1)
                {
                    nextKnot = knots[0];
                }
                else
                {
                    nextKnot = knots[(i + 1)];
                }

                // Knots closer than Tolerance are treated as equal.
                if (Math.Abs(currKnot - nextKnot) < StepTextParser.Tolerance)
                {
                    nKeyVal++;
                    continue;
                }
                else
                {
                    // Counts the current knot, stores the run and starts a new count. For 0,0,0,1
                    // the count reaches 3 at the third 0, which gives (0,3).
                    nKeyVal++;
                    MeasuredValue temp1 = default(MeasuredValue);
                    temp1.Amount = currKnot;  // Число для определения значения узла.
                    temp1.Steps = nKeyVal;  // Кратность узла.
                    a.Add(temp1);
                    nKeyVal = 0;
                }
            }
        }

        /// <summary>
        /// Multiplies x, y and z of each control point by its weight. This changes the shared
        /// CartesianPoint objects in place, so a second call multiplies again. Nothing happens
        /// unless there is exactly one weight per point.
        /// </summary>
        private void ApplyWeights()
        {
            CartesianPoint temp;
            int i;
            double w;

            int dimensions = controlPoints.Count;
            int ucount = weights.Count;
            if (dimensions != ucount) return;

            for (i = 0; i < dimensions; i++)
            {
                temp = controlPoints[i];
                w = weights[i];
                temp.Coordinates[0] *= w;
                temp.Coordinates[1] *= w;
                temp.Coordinates[2] *= w;
            }
        }

        /// <summary>
        /// <v-2>Записать кривую в STEP формате и вернуть её идентификатор.</v-2>
        /// <en>Write the curve in STEP format and return its identifier.</en>
        /// </summary>
        internal int WriteToStream()
        {
            // tempId is reserved through ReportWriter.bsh before the control points and other
            // entities are processed. The curve text itself is written only after them.
            string firstStr, knotsStr, spcStr1, spcStr2, tempStr = string.Empty;
            string defType;

            string stringDegree = System.Convert.ToString(degree);
            string cpList = string.Empty;
            WriteControlPointIds(ref cpList);
            // The closed flag and the two spec fields are the same looked-up strings for every
            // curve; they are not taken from the parsed record.
            string closedString = StringLookup.fiz(1484106123);
            spcStr1 = spcStr2 = string.Empty;
            spcStr1 = StringLookup.fiz(1484106151);
            spcStr2 = StringLookup.fiz(1484106151);

            tempStr = string.Empty;
            int tempId = ReportWriter.bsh(StringLookup.fiz(1484106153), ref tempStr);
            firstStr = string.Empty;
            Trimmed_Curve trimC;
            // There are three layouts. The surface curve writes references only. The B-spline
            // writes degree, points, flags, knots and weights. The quasi-uniform curve writes the
            // same but without knots.
            if (!IsQuasiCurve)
            {
                if (isSurfaceCurve)
                {
                    int defId = -1;
                    knotsStr = string.Empty;  // Формируем строку, описывающую кривую.
                    // The surface is written only when it is a Trimmed_Curve; otherwise defId
                    // stays -1 in the output. Only Curve3D entries of curves get written, so other
                    // entries are left out of the id list.
                    trimC = surface as Trimmed_Curve;

                    if (trimC != null)
                    {
                        defId = trimC.WriteEntity();
                    }

                    List<int> curve_IDS = new List<int>();
                    foreach (StepEntity sE in curves)
                    {
                        Curve3D curve = sE as Curve3D;
                        int curveId = 0;
                        if (curve != null)
                        {
                            curveId = curve.WriteEntity();
                            curve_IDS.Add(curveId);
                        }
                    }

                    string curveList = string.Empty;
                    StepTextParser.FormatIdList(curve_IDS, ref curveList);

                    defType = string.Format(StringLookup.fiz(1484105798), defId, curveList);
                    knotsStr += StringLookup.fiz(1484105850) + defType;
                    firstStr += knotsStr;
                }
                else
                {

                    string strWeights = string.Empty;
                    WriteWeights(ref strWeights);

                    string strKnots = string.Empty;
                    WriteKnots(ref strKnots);
                    // Arguments go in the order degree, point list, closed flag, the two spec
                    // fields, knots and weights. The looked-up format must match that order.
                    firstStr = string.Format(StringLookup.fiz(1484105937), stringDegree, cpList, closedString, spcStr1, spcStr2, strKnots, strWeights);
                }
            }
            else
            {
                string strWeights = string.Empty;
                WriteWeights(ref strWeights);
                firstStr = string.Format(StringLookup.fiz(1484106608), stringDegree, cpList, closedString, spcStr1, spcStr2, strWeights);
            }
            firstStr += StepTextParser.RecordEnd;

            tempStr += firstStr;

            System.IO.StreamWriter sw = ReportWriter.bsm();
            sw.WriteLine(tempStr);
            // A colored curve adds a style list, a record pairing that list with tempId, and one
            // more record that refers to the pairing's id.
            if (HasColor)
            {
                int listIId = StepStyleWriter.WriteVectorReport(ColorValues);
                int styleId = WriteAssignment(ref listIId, ref tempId);
                knotsStr = string.Empty;
                string knotsV = string.Empty;
                ReportWriter.bsh(StringLookup.fiz(1484106728), ref knotsStr);
                knotsV = string.Format(StringLookup.fiz(1484106667), styleId, -1);
                knotsStr += knotsV;
                knotsStr += StepTextParser.RecordEnd;
                sw.WriteLine(knotsStr);
            }
            return tempId;
        }


        /// <summary>
        /// Returns 0 and writes nothing when no stream is open. Otherwise it writes one record
        /// holding laId and pcId and returns the id bsh assigned to it. Both ref parameters are
        /// only read.
        /// </summary>
        private int WriteAssignment(ref int laId, ref int pcId)
        {
            System.IO.StreamWriter sw = ReportWriter.bsm();
            if (sw == null) return 0;
            string rezStr = string.Empty;
            string firstStr = string.Empty;
            int retident = ReportWriter.bsh(StringLookup.fiz(1484106331), ref firstStr);
            rezStr = string.Format(StringLookup.fiz(1484106353), laId, pcId);
            firstStr += rezStr;
            firstStr += StepTextParser.RecordEnd;
            sw.WriteLine(firstStr);
            return retident;
        }


        /// <summary>
        /// Writes each point's coordinates through CartesianPoint.WriteCoordinates3D and collects
        /// the returned ids in point order. It then appends them to cpList as one formatted list.
        /// </summary>
        private void WriteControlPointIds(ref string cpList)
        {
            List<int> tempCP = new List<int>();
            int cpCnt = controlPoints.Count;
            int elemCP;
            for (int i = 0; i < cpCnt; i++)
            {
                elemCP = CartesianPoint.WriteCoordinates3D(controlPoints[i].Coordinates);
                tempCP.Add(elemCP);
            }
            string tempSp = string.Empty;
            StepTextParser.FormatIdList(tempCP, ref tempSp);
            cpList = cpList + tempSp;
        }

        /// <summary>
        /// The pairs are rebuilt from the expanded knots rather than taken from knotValues
        /// directly, so neighbouring values within Tolerance merge. The output is the multiplicity
        /// list, a looked-up separator, the value list, and a closing string.
        /// </summary>
        private void WriteKnots(ref string knotsStr)
        {
            List<int> tempKnotC = new List<int>();
            List<double> tempKnot = new List<double>();
            List<MeasuredValue> lTemp = new List<MeasuredValue>();
            GroupExpandedKnots(ref lTemp);
            tempKnotC = new List<int>();
            tempKnot = new List<double>();
            foreach (MeasuredValue s in lTemp)
            {
                tempKnot.Add(s.Amount);
                tempKnotC.Add(s.Steps);
            }
            string tempSp = string.Empty;
            StepTextParser.FormatList(tempKnotC, ref tempSp);
            knotsStr += tempSp;
            tempSp = string.Empty;
            StepTextParser.FormatList(tempKnot, ref tempSp);
            knotsStr = knotsStr + StringLookup.fiz(1484093741) + tempSp;
            knotsStr += StringLookup.fiz(1484106339);
        }

        /// <summary>
        /// Groups knots the same way as GroupKnots, but on ExpandKnots(). For example, values 0,1
        /// with multiplicities 3,3 give back (0,3),(1,3).
        /// </summary>
        private void GroupExpandedKnots(ref List<MeasuredValue> a)
        {
            int nLength;
            List<double> knots = ExpandKnots();
            nLength = knots.Count;
            int nKeyVal = 0;

            for (int i = 0; i < nLength; i++)
            {
                double currKnot = knots[i];
                double nextKnot;
                if (i == nLength - 1)
                {
                    nextKnot = knots[0];
                }
                else
                {
                    nextKnot = knots[(i + 1)];
                }

                if (Math.Abs(currKnot - nextKnot) < StepTextParser.Tolerance)
                {
                    nKeyVal++;
                    continue;
                }
                else
                {
                    nKeyVal++;
                    MeasuredValue temp = default(MeasuredValue);
                    temp.Amount = currKnot;
                    temp.Steps = nKeyVal;
                    a.Add(temp);
                    nKeyVal = 0;
                }
            }
        }

        /// <summary>
        /// Copies the weights and appends them to knotsStr as one formatted list, so weights must
        /// not be null.
        /// </summary>
        private void WriteWeights(ref string knotsStr)
        {
            List<double> allW = new List<double>();
            foreach (double s in weights)
                allW.Add(s);
            string tempSp = string.Empty;
            StepTextParser.FormatList(allW, ref tempSp);
            knotsStr += tempSp;
        }

        /// <summary>
        /// Each point needs at least four coordinates, since its weight is read from index 3. An
        /// empty list gives an empty weights list.
        /// </summary>
        private void SetWeights(List<StepPoint> cp)
        {
            weights = new List<double>();
            for (int i = 0; i < cp.Count; i++)
            {
                double w = cp[i].Coordinates[3];
                weights.Add(w);
            }
        }
        #endregion
    }
}
