/*
 * Reads a surface record's text into degrees, a grid of control-point references, knot
 * multiplicities and values, closure flags and a weight grid. It then links those references to
 * CartesianPoint objects and can write the surface back out as records. Parsing is a two-step
 * state machine in ResolveValue: the Unresolved step splits the text by six tokens and moves to
 * Linking, and a later call in Linking resolves the reference grid. GetUKnots and GetVKnots expand
 * the stored (value, multiplicity) pairs on first use, and CollectKnots compresses them again for
 * WriteKnotData. WriteDefinition writes every control point before the surface so that their
 * record numbers can appear in the surface record.
 */
namespace StepTranslator
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.Linq;

    public class BoundedSurface : StepEntity
    {
        #region Variable declaration

        /// <summary>
        /// Entity numbers of the control points, one inner list per row, in the order read from the
        /// header. An item that does not parse as an integer is stored as -1. The Linking step
        /// turns this grid into controlPoints with the same shape.
        /// </summary>
        private List<List<int>> controlPointIds;

        /// <summary>
        /// Multiplicity of each distinct u knot, index-aligned with uKnotValues; GetUKnots repeats
        /// each value this many times.
        /// </summary>
        private List<int> uMultiplicities;

        /// <summary>
        /// Same pairing as uMultiplicities, for the v direction together with vKnotValues.
        /// </summary>
        private List<int> vMultiplicities;

        /// <summary>
        /// Expanded u knot vector. It stays null after text parsing until GetUKnots builds it, or
        /// it is supplied directly by the data constructor or by SetUKnots.
        /// </summary>
        private List<double> uKnots;

        private List<double> vKnots;

        /// <summary>
        /// Distinct u knot values as read from the text, before expansion by multiplicity.
        /// </summary>
        private List<double> uKnotValues;

        private List<double> vKnotValues;

        /// <summary>
        /// Raw text of the item read right after the control-point grid, kept as read and not
        /// interpreted here.
        /// </summary>
        private string surfaceForm;

        private bool uClosed;

        private bool vClosed;

        private bool selfIntersect;

        /// <summary>
        /// Raw text of the item that follows the four knot lists in the main layout; the alternate
        /// layout does not set it.
        /// </summary>
        private string knotSpec;

        /// <summary>
        /// One row of weights per control-point row. It is filled from the text by the parser, or
        /// from the fourth coordinate of each point by LoadControlPoints, and it is written out by
        /// WriteWeights.
        /// </summary>
        private List<List<double>> weights;

        private List<List<CartesianPoint>> controlPoints;

        /// <summary>
        /// Tokens that ResolveValue searches for to split the record text into header, knot and
        /// weight parts; ApplyAlternateKeywords may replace all six before parsing starts.
        /// </summary>
        private string headerToken = StringLookup.fiz(1484106270);

        private string surfaceToken = StringLookup.fiz(1484104836);

        private string knotToken = StringLookup.fiz(1484106295);

        private string rationalToken = StringLookup.fiz(1484106451);

        private string endToken = StringLookup.fiz(1484105995);

        private string alternateToken = StringLookup.fiz(1484104212);
        /// <summary>
        /// Set when the surface token is not found after the header, so the alternate layout was
        /// parsed; WriteDefinition then writes the variant without knot data.
        /// </summary>
        private bool alternateFormat;

        /// <summary>
        /// -1 means no degree has been read or set yet. A degree that fails to parse becomes 0,
        /// because int.TryParse writes 0 on failure.
        /// </summary>
        private int uDegree = -1;
        private int vDegree = -1;
        #endregion

        #region Constructors
        /// <summary>
        /// Parses the text straight away, which runs only the Unresolved step; the reference grid
        /// stays unlinked until ResolveValue is called again in the Linking state. The lists are
        /// reset to null so that GetUKnots and GetVKnots build the expanded vectors from the parsed
        /// values.
        /// </summary>
        internal BoundedSurface(int number, string command, Hashtable activeStpList)
            : base(number, StringLookup.fiz(1484110585), command, activeStpList)
        {
            this.uDegree = -1;

            this.vDegree = -1;

            this.controlPointIds = null;
            this.uMultiplicities = null;
            this.vMultiplicities = null;
            this.uKnots = null;
            this.vKnots = null;
            this.controlPoints = null;
            this.weights = null;

            this.alternateFormat = false;
            this.ResolveValue();
        }
        /// <summary>
        /// Builds a surface from data rather than text. The knot vectors are taken already
        /// expanded, so GetUKnots and GetVKnots return them as given, and the weights come from the
        /// fourth coordinate of each point.
        /// </summary>
        internal BoundedSurface(int uDegreeValue, int vDegreeValue, List<double> _uKnots, List<double> _vKnots, List<List<CartesianPoint>> cartPts)
            : base()
        {
            this.SetUDegree(uDegreeValue);
            this.SetVDegree(vDegreeValue);
            this.uKnots = _uKnots;
            this.vKnots = _vKnots;
            this.LoadControlPoints(cartPts);

            this.alternateFormat = false;
        }

        #endregion

        #region Properties
        internal List<double> GetUKnots()
        {
            // Expansion happens once: later calls return the cached list, and SetUKnots replaces
            // it. Example: values [0, 0.5, 1] with multiplicities [3, 1, 3] give [0, 0, 0, 0.5, 1,
            // 1, 1]. uMultiplicities needs at least as many entries as uKnotValues, or the
            // indexing throws.
            if (this.uKnots == null)
            {
                this.uKnots = new List<double>();
                for (int i = 0; i < this.uKnotValues.Count; i++)
                {
                    double pt = this.uKnotValues[i];
                    int cnt = this.uMultiplicities[i];
                    for (int j = 1; j <= cnt; j++)
                    {
                        this.uKnots.Add(pt);
                    }
                }
            }
            return this.uKnots;
        }
        internal void SetUKnots(List<double> value)
        {
            this.uKnots = value;
        }
        internal List<double> GetVKnots()
        {
            // Same lazy expansion as GetUKnots, using vKnotValues and vMultiplicities.
            if (this.vKnots == null)
            {
                this.vKnots = new List<double>();
                for (int i = 0; i < this.vKnotValues.Count; i++)
                {
                    double pt = this.vKnotValues[i];
                    int cnt = this.vMultiplicities[i];
                    for (int j = 1; j <= cnt; j++)
                    {
                        this.vKnots.Add(pt);
                    }
                }
            }
            return this.vKnots;
        }
        internal void SetVKnots(List<double> value)
        {
            this.vKnots = value;
        }
        internal int GetUDegree()
        {
            return this.uDegree;
        }
        internal void SetUDegree(int value)
        {
            this.uDegree = value;
        }
        internal int GetVDegree()
        {
            return this.vDegree;
        }

        internal void SetVDegree(int value)
        {
            this.vDegree = value;
        }
        /// <summary>
        /// Returns the live list, not a copy, so changes made by the caller alter what
        /// WriteDefinition writes.
        /// </summary>
        internal List<List<CartesianPoint>> GetControlPoints()
        {
            return this.controlPoints;
        }
        internal void SetControlPoints(List<List<CartesianPoint>> value)
        {
            this.controlPoints = value;
        }
        internal List<List<double>> GetWeights()
        {
            return this.weights;
        }

        internal bool IsAlternateFormat()
        {
            return this.alternateFormat;
        }

        #endregion

        /// <summary>
        /// Swaps all six tokens for a second set when the StepTextParser.cvi flag is on.
        /// ResolveValue calls this at the start of each Unresolved parse, so the tokens match the
        /// flag's value at that moment. With the flag off the tokens keep their current field
        /// values, including any that an earlier call swapped in.
        /// </summary>
        private void ApplyAlternateKeywords()
        {
            if (StepTextParser.cvi)
            {
                this.headerToken = StringLookup.fiz(1484106483);
                this.surfaceToken = StringLookup.fiz(1484106471);
                this.knotToken = StringLookup.fiz(1484106475);
                this.rationalToken = StringLookup.fiz(1484106398);
                this.endToken = StringLookup.fiz(1484106237);
                this.alternateToken = StringLookup.fiz(1484106371);
            }
        }

        #region Methods
        /// <summary>
        /// Each call advances at most one stage. Unresolved parses the text and moves to Linking
        /// without setting solved. Linking looks up the referenced points and moves to Resolved
        /// only if at least one row exists. Resolved just sets solved, and any other state returns
        /// at once with solved false.
        /// </summary>
        internal override void ResolveValue()
        {
            #region Variable declaration
            string complValue;
            string cpStr;
            int k;
            string header;
            string knotPart;
            string weightPart;
            string temporaryString;
            string value;
            string tempStr;
            string section;
            string rowStr;
            int i;
            int n;
            int p;
            int q;
            int degree;
            int parsed = -1;
            int id;
            double knotValue;
            List<int> lst;
            List<int> cidx;
            List<double> cd;
            List<double> mltpl;
            List<CartesianPoint> cp1;
            #endregion

            // Cleared first so that every path that does not reach Resolved reports the entity as
            // unsolved.
            this.solved = false;
            switch (this.State)
            {
                default:
                    return;
                case ParseState.Unresolved:
                    {
                        this.ApplyAlternateKeywords();
                        complValue = this.valueStr;
                        cpStr = this.headerToken;
                        // Everything up to and including the header token is dropped; the rest is
                        // then split by the remaining tokens.
                        k = complValue.IndexOf(cpStr);
                        complValue = complValue.Remove(0, k);
                        complValue = complValue.Remove(0, cpStr.Length);
                        cpStr = this.surfaceToken;
                        k = complValue.IndexOf(cpStr);
                        // A surface token found after the start selects the main layout. If it is
                        // missing (-1) or sits at index 0, the alternate layout is parsed instead.
                        if (k > 0)
                        {
                            // The header is the text before the surface token. knotPart runs from
                            // there up to the knot token, and weightPart is the text after the
                            // rational token up to the end token.
                            header = complValue.Substring(0, k);
                            complValue = complValue.Remove(0, k + cpStr.Length);
                            cpStr = this.knotToken;
                            k = complValue.IndexOf(cpStr);
                            knotPart = complValue.Substring(0, k);
                            cpStr = this.rationalToken;
                            k = complValue.IndexOf(cpStr);
                            complValue = complValue.Remove(0, k + cpStr.Length);
                            k = complValue.IndexOf(this.endToken);
                            weightPart = complValue.Substring(0, k);
                            // Each part goes through the one-argument cvk before its items are
                            // read. The two-argument cvk then hands back the next item in
                            // temporaryString; the loops below rely on it to shorten the source
                            // string so they can end.
                            header = StepTextParser.cvk(header);
                            knotPart = StepTextParser.cvk(knotPart);
                            weightPart = StepTextParser.cvk(weightPart);
                            temporaryString = string.Empty;
                            // The first two header items are the u degree and then the v degree.
                            StepTextParser.cvk(ref header, ref temporaryString);
                            int.TryParse(temporaryString, out degree);
                            this.uDegree = degree;
                            StepTextParser.cvk(ref header, ref temporaryString);
                            int.TryParse(temporaryString, out degree);
                            this.vDegree = degree;
                            // i marks the start of the control-point grid and n its end; if the
                            // first end marker is absent, a second one is tried. Substring(i + 1,
                            // n - i) runs from just after i through the character at n.
                            i = header.IndexOf(StringLookup.fiz(1484106139));
                            n = header.IndexOf(StringLookup.fiz(1484106422));
                            if (n < 0)
                            {
                                n = header.IndexOf(StringLookup.fiz(1484106425));
                            }
                            this.controlPointIds = new List<List<int>>();
                            section = header.Substring(i + 1, n - i);
                            tempStr = string.Empty;
                            // Each pass takes the text between the first opening marker and the
                            // first closing marker as one row, reads its items into a list and
                            // adds that list, so rows keep their text order.
                            while (section.Length > 0)
                            {
                                p = section.IndexOf(StringLookup.fiz(1484106139));
                                q = section.IndexOf(StringLookup.fiz(1484106115));
                                lst = new List<int>();
                                rowStr = section.Substring(p + 1, q - p - 1);
                                while (rowStr.Length > 0)
                                {
                                    StepTextParser.cvk(ref rowStr, ref tempStr);
                                    tempStr = tempStr.Trim();
                                    // The first character of each trimmed item is dropped before
                                    // the integer is parsed. An item that still fails to parse is
                                    // stored as -1, so every row keeps its item count.
                                    tempStr = tempStr.Remove(0, 1);
                                    if (int.TryParse(tempStr, out parsed))
                                    {
                                        id = parsed;
                                    }
                                    else
                                    {
                                        id = -1;
                                    }
                                    lst.Add(id);
                                }
                                this.controlPointIds.Add(lst);
                                // Remove(0, q + 1) drops this row through its closing marker so
                                // the next pass finds the following row; the loop stops when the
                                // section is empty.
                                q = section.IndexOf(StringLookup.fiz(1484106115));
                                section = section.Remove(0, q + 1);
                            }
                            // Skips past the grid by n plus three characters, covering the end
                            // marker found above and what follows it, so the next item read is the
                            // surface form.
                            header = header.Remove(0, n + 3);
                            StepTextParser.cvk(ref header, ref temporaryString);
                            this.surfaceForm = temporaryString;
                            StepTextParser.cvk(ref header, ref temporaryString);
                            // Each of the three flags is true only when its item equals one fixed
                            // lookup string exactly; any other text, including an empty item,
                            // gives false.
                            if (temporaryString == StringLookup.fiz(1484106403))
                            {
                                this.uClosed = true;
                            }
                            else
                            {
                                this.uClosed = false;
                            }
                            StepTextParser.cvk(ref header, ref temporaryString);
                            if (temporaryString == StringLookup.fiz(1484106403))
                            {
                                this.vClosed = true;
                            }
                            else
                            {
                                this.vClosed = false;
                            }
                            StepTextParser.cvk(ref header, ref temporaryString);
                            if (temporaryString == StringLookup.fiz(1484106403))
                            {
                                this.selfIntersect = true;
                            }
                            else
                            {
                                this.selfIntersect = false;
                            }
                            // The knot part holds four bracketed lists in this order: u
                            // multiplicities, v multiplicities, u knot values, v knot values. Each
                            // list is the text between the first opening and first closing marker.
                            // The part is then cut through that closing marker plus one more
                            // character, so the next search starts at the following list.
                            this.uMultiplicities = new List<int>();
                            i = knotPart.IndexOf(StringLookup.fiz(1484106139));
                            n = knotPart.IndexOf(StringLookup.fiz(1484106115));
                            section = knotPart.Substring(i + 1, n - i - 1);
                            while (section.Length > 0)
                            {
                                StepTextParser.cvk(ref section, ref tempStr);
                                tempStr = tempStr.Trim();
                                // An unparsable multiplicity is stored as 0, since int.TryParse
                                // writes 0 on failure. The entry is still added, so positions stay
                                // aligned with the knot values.
                                int.TryParse(tempStr, out parsed);
                                this.uMultiplicities.Add(parsed);
                            }
                            knotPart = knotPart.Remove(0, n + 2);
                            this.vMultiplicities = new List<int>();
                            i = knotPart.IndexOf(StringLookup.fiz(1484106139));
                            n = knotPart.IndexOf(StringLookup.fiz(1484106115));
                            section = knotPart.Substring(i + 1, n - i - 1);
                            while (section.Length > 0)
                            {
                                StepTextParser.cvk(ref section, ref tempStr);
                                tempStr = tempStr.Trim();
                                int.TryParse(tempStr, out parsed);
                                this.vMultiplicities.Add(parsed);
                            }
                            knotPart = knotPart.Remove(0, n + 2);
                            this.uKnotValues = new List<double>();
                            i = knotPart.IndexOf(StringLookup.fiz(1484106139));
                            n = knotPart.IndexOf(StringLookup.fiz(1484106115));
                            section = knotPart.Substring(i + 1, n - i - 1);
                            while (section.Length > 0)
                            {
                                StepTextParser.cvk(ref section, ref tempStr);
                                tempStr = tempStr.Trim();
                                // The result of DoubleTryParse is not checked, so every item
                                // yields an entry and the list length matches the item count.
                                devDept.Geometry.Utility.DoubleTryParse(tempStr, out knotValue);
                                this.uKnotValues.Add(knotValue);
                            }
                            knotPart = knotPart.Remove(0, n + 2);
                            this.vKnotValues = new List<double>();
                            i = knotPart.IndexOf(StringLookup.fiz(1484106139));
                            n = knotPart.IndexOf(StringLookup.fiz(1484106115));
                            section = knotPart.Substring(i + 1, n - i - 1);
                            while (section.Length > 0)
                            {
                                StepTextParser.cvk(ref section, ref tempStr);
                                tempStr = tempStr.Trim();
                                devDept.Geometry.Utility.DoubleTryParse(tempStr, out knotValue);
                                this.vKnotValues.Add(knotValue);
                            }
                            knotPart = knotPart.Remove(0, n + 2);
                            // The item after the four lists is kept as raw text in knotSpec.
                            StepTextParser.cvk(ref knotPart, ref temporaryString);
                            this.knotSpec = temporaryString;
                            // The weight grid uses the same end-marker fallback and the same row
                            // loop as the control-point grid, giving one list of doubles per row.
                            this.weights = new List<List<double>>();
                            i = weightPart.IndexOf(StringLookup.fiz(1484106139));
                            n = weightPart.IndexOf(StringLookup.fiz(1484106422));
                            if (n < 0)
                            {
                                n = weightPart.IndexOf(StringLookup.fiz(1484106425));
                            }
                            section = weightPart.Substring(i + 1, n - i);
                            while (section.Length > 0)
                            {
                                p = section.IndexOf(StringLookup.fiz(1484106139));
                                q = section.IndexOf(StringLookup.fiz(1484106115));
                                cd = new List<double>();
                                rowStr = section.Substring(p + 1, q - p - 1);
                                while (rowStr.Length > 0)
                                {
                                    StepTextParser.cvk(ref rowStr, ref tempStr);
                                    tempStr = tempStr.Trim();
                                    devDept.Geometry.Utility.DoubleTryParse(tempStr, out knotValue);
                                    cd.Add(knotValue);
                                }
                                this.weights.Add(cd);
                                q = section.IndexOf(StringLookup.fiz(1484106115));
                                section = section.Remove(0, q + 1);
                            }
                        }
                        else
                        {
                            // Alternate layout: the header ends at the alternate token and no knot
                            // lists are read, only the degrees, the control-point grid, the flags
                            // and the weights. uMultiplicities becomes an empty list, while the v
                            // lists, the knot values and knotSpec keep their earlier values.
                            cpStr = this.alternateToken;
                            k = complValue.IndexOf(cpStr);
                            this.alternateFormat = true;
                            header = complValue.Substring(0, k);
                            complValue = complValue.Remove(0, k + cpStr.Length);
                            cpStr = this.knotToken;
                            k = complValue.IndexOf(cpStr);
                            cpStr = this.rationalToken;
                            k = complValue.IndexOf(cpStr);
                            complValue = complValue.Remove(0, k + cpStr.Length);
                            k = complValue.IndexOf(this.endToken);
                            weightPart = complValue.Substring(0, k);
                            header = StepTextParser.cvk(header);
                            weightPart = StepTextParser.cvk(weightPart);
                            value = string.Empty;
                            StepTextParser.cvk(ref header, ref value);
                            int.TryParse(value, out degree);
                            this.uDegree = degree;
                            StepTextParser.cvk(ref header, ref value);
                            int.TryParse(value, out degree);
                            this.vDegree = degree;
                            i = header.IndexOf(StringLookup.fiz(1484106139));
                            n = header.IndexOf(StringLookup.fiz(1484106422));
                            if (n < 0)
                            {
                                n = header.IndexOf(StringLookup.fiz(1484106425));
                            }
                            // The grid, the flags and the weights below are read exactly as in the
                            // main layout.
                            this.controlPointIds = new List<List<int>>();
                            section = header.Substring(i + 1, n - i);
                            tempStr = string.Empty;
                            while (section.Length > 0)
                            {
                                p = section.IndexOf(StringLookup.fiz(1484106139));
                                q = section.IndexOf(StringLookup.fiz(1484106115));
                                cidx = new List<int>();
                                rowStr = section.Substring(p + 1, q - p - 1);
                                while (rowStr.Length > 0)
                                {
                                    StepTextParser.cvk(ref rowStr, ref tempStr);
                                    tempStr = tempStr.Trim();
                                    tempStr = tempStr.Remove(0, 1);
                                    if (int.TryParse(tempStr, out parsed))
                                    {
                                        id = parsed;
                                    }
                                    else
                                    {
                                        id = -1;
                                    }
                                    cidx.Add(id);
                                }
                                this.controlPointIds.Add(cidx);
                                q = section.IndexOf(StringLookup.fiz(1484106115));
                                section = section.Remove(0, q + 1);
                            }
                            header = header.Remove(0, n + 3);
                            StepTextParser.cvk(ref header, ref value);
                            this.surfaceForm = value;
                            StepTextParser.cvk(ref header, ref value);
                            if (value == StringLookup.fiz(1484106403))
                            {
                                this.uClosed = true;
                            }
                            else
                            {
                                this.uClosed = false;
                            }
                            StepTextParser.cvk(ref header, ref value);
                            if (value == StringLookup.fiz(1484106403))
                            {
                                this.vClosed = true;
                            }
                            else
                            {
                                this.vClosed = false;
                            }
                            StepTextParser.cvk(ref header, ref value);
                            if (value == StringLookup.fiz(1484106403))
                            {
                                this.selfIntersect = true;
                            }
                            else
                            {
                                this.selfIntersect = false;
                            }
                            this.uMultiplicities = new List<int>();
                            this.weights = new List<List<double>>();
                            i = weightPart.IndexOf(StringLookup.fiz(1484106139));
                            n = weightPart.IndexOf(StringLookup.fiz(1484106422));
                            if (n < 0)
                            {
                                n = weightPart.IndexOf(StringLookup.fiz(1484106425));
                            }
                            section = weightPart.Substring(i + 1, n - i);
                            while (section.Length > 0)
                            {
                                p = section.IndexOf(StringLookup.fiz(1484106139));
                                q = section.IndexOf(StringLookup.fiz(1484106115));
                                mltpl = new List<double>();
                                rowStr = section.Substring(p + 1, q - p - 1);
                                while (rowStr.Length > 0)
                                {
                                    StepTextParser.cvk(ref rowStr, ref tempStr);
                                    tempStr = tempStr.Trim();
                                    devDept.Geometry.Utility.DoubleTryParse(tempStr, out knotValue);
                                    mltpl.Add(knotValue);
                                }
                                this.weights.Add(mltpl);
                                q = section.IndexOf(StringLookup.fiz(1484106115));
                                section = section.Remove(0, q + 1);
                            }
                        }
                        // Parsing leaves the entity in Linking whichever layout was read; a later
                        // call does the lookups.
                        this.solved = false;
                        this.State = ParseState.Linking;
                    }
                    return;
                case ParseState.Linking:
                    {
                        // A new grid is built each time this stage runs, with the same shape as
                        // controlPointIds. The as cast turns a missing entity, or one that is not
                        // a CartesianPoint, into a null entry, and that entry is kept in place.
                        this.controlPoints = new List<List<CartesianPoint>>();
                        CartesianPoint cptemp;
                        for (int j = 0; j < this.controlPointIds.Count; j++)
                        {
                            cidx = this.controlPointIds[j];
                            cp1 = new List<CartesianPoint>();
                            for (p = 0; p < cidx.Count; p++)
                            {
                                parsed = cidx[p];
                                cptemp = this.FindEntity(parsed, this.stepListHTable) as CartesianPoint;
                                cp1.Add(cptemp);
                            }
                            this.controlPoints.Add(cp1);
                        }
                        // Only the row count is checked. A grid with no rows stays in Linking with
                        // solved false, and the switch breaks out.
                        if (this.controlPoints.Count > 0)
                        {
                            this.solved = true;
                            this.State = ParseState.Resolved;
                            return;
                        }
                    }
                    break;
                case ParseState.Resolved:
                    this.solved = true;
                    break;
            }
        }

        /// <summary>
        /// Writes one record per control point, then the surface record that lists their record
        /// numbers, and returns the surface record's number. The point records must come first
        /// because their numbers are embedded in the surface text.
        /// </summary>
        internal int WriteDefinition()
        {
            int i, j;
            string cmnt;
            string backString, backTemp;
            // The grid is treated as rectangular: every row is read to the length of row 0, so a
            // shorter row throws, and an empty grid throws on controlPoints[0].
            int rowMax = this.controlPoints.Count;
            int colMax = this.controlPoints[0].Count;
            int tmp;
            string truefalse, truefalse2, truefalse3;
            string limits;
            // The first field is the two degrees joined by a fixed lookup separator.
            string lineContent = Convert.ToString(this.uDegree) + StringLookup.fiz(1484093741) + Convert.ToString(this.vDegree);
            cmnt = string.Empty;
            List<List<int>> pointsId = new List<List<int>>();
            for (i = 0; i < rowMax; i++)
            {
                List<int> line = new List<int>();
                for (j = 0; j < colMax; j++)
                {
                    // Each call writes one point line immediately and returns its record number,
                    // so the point lines appear in row order before the surface line.
                    tmp = CartesianPoint.WriteCoordinates3D(this.controlPoints[i][j].Coordinates);
                    line.Add(tmp);
                }
                pointsId.Add(line);
            }
            string lineelem = string.Empty;
            StepTextParser.FormatList(pointsId, ref lineelem);
            cmnt += lineelem;

            // The remaining fields use fixed lookup strings. All three flag slots get the same
            // string, and the parsed uClosed, vClosed and selfIntersect values are not read here.
            backTemp = StringLookup.fiz(1484106123);
            truefalse = string.Empty;
            truefalse = StringLookup.fiz(1484106151);

            truefalse2 = string.Empty;
            truefalse2 = StringLookup.fiz(1484106151);

            truefalse3 = string.Empty;
            truefalse3 = StringLookup.fiz(1484106151);

            backString = string.Empty;
            limits = string.Empty;
            int number = -1;

            // The main layout writes both knot data and weights. The alternate layout uses a
            // second format string with weights only, matching what its parse read.
            if (this.alternateFormat == false)
            {
                string from = string.Empty;
                this.WriteKnotData(ref from);

                string to = string.Empty;
                this.WriteWeights(ref to);

                // bsh returns the number for the surface record and fills limits with text that is
                // written ahead of the formatted body.
                number = ReportWriter.bsh(StringLookup.fiz(1484117333), ref limits);
                backString = string.Format(StringLookup.fiz(1484117324), lineContent, cmnt, backTemp, truefalse, truefalse2, truefalse3, from, to);
            }
            else
            {
                string to = string.Empty;
                this.WriteWeights(ref to);

                number = ReportWriter.bsh(StringLookup.fiz(1484117333), ref limits);
                backString = string.Format(StringLookup.fiz(1484117405), lineContent, cmnt, backTemp, truefalse, truefalse2, truefalse3, to);
            }

            // RecordEnd closes the record, and the whole record is then written as a single line.
            backString += StepTextParser.RecordEnd;

            limits += backString;

            ReportWriter.bsm().WriteLine(limits);
            return number;
        }

        /// <summary>
        /// Appends four lists to valueString in this order: u multiplicities, v multiplicities, u
        /// knot values, v knot values. ListSeparator goes between them and a fixed lookup string
        /// follows the last. Both directions are compressed by CollectKnots first, so the expanded
        /// vectors become (value, count) pairs.
        /// </summary>
        private void WriteKnotData(ref string valueString)
        {
            string m, n, o;
            List<int> mlpCount1;
            List<double> knots1;
            List<int> mlpCount2;
            List<double> knots2;

            List<MeasuredValue> lstKnt = new List<MeasuredValue>();
            CollectKnots(0, ref lstKnt);

            mlpCount1 = new List<int>();
            knots1 = new List<double>();
            // Amount and Steps are split into two index-aligned lists. The multiplicities are
            // written before the values, the same order the parser reads.
            foreach (MeasuredValue pt in lstKnt)
            {
                knots1.Add(pt.Amount);
                mlpCount1.Add(pt.Steps);
            }

            m = string.Empty;
            StepTextParser.FormatList(mlpCount1, ref m);
            m += StepTextParser.ListSeparator;
            valueString += m;

            List<MeasuredValue> lstKnt2 = new List<MeasuredValue>();
            CollectKnots(1, ref lstKnt2);

            mlpCount2 = new List<int>();
            knots2 = new List<double>();
            foreach (MeasuredValue pt in lstKnt2)
            {
                knots2.Add(pt.Amount);
                mlpCount2.Add(pt.Steps);
            }

            n = string.Empty;
            StepTextParser.FormatList(mlpCount2, ref n);
            n += StepTextParser.ListSeparator;
            valueString += n;

            o = string.Empty;
            StepTextParser.FormatList(knots1, ref o);
            o += StepTextParser.ListSeparator;
            valueString += o;

            string p = string.Empty;
            StepTextParser.FormatList(knots2, ref p);
            valueString += p;
            valueString += StringLookup.fiz(1484106339);
        }

        /// <summary>
        /// Compresses expanded knots into (value, multiplicity) runs; p picks 0 for u, 1 for v, any
        /// other value gives an empty list. Values closer than StepTextParser.Tolerance count as equal.
        /// </summary>
        private void CollectKnots(int p, ref List<MeasuredValue> l)
        {
            double currentV;
            double nextV;
            int count;

            List<double> mlts = new List<double>();
            if (p == 0)
            {
                mlts = this.GetUKnots();
            }
            else if (p == 1)
            {
                mlts = this.GetVKnots();
            }

            count = mlts.Count;
            MeasuredValue stpknt = new MeasuredValue();
            int k = 0;
            // Each element is compared with the next, and for the last element the comparison
            // wraps to the first. A run ends and is added with its length when the next value
            // differs. Example with [0, 0, 0, 1, 1, 1]: k counts 1 and 2, then 0 against 1 emits
            // (0, 3); k counts 1 and 2 again, then the last 1 against the first 0 emits (1, 3).
            for (int i = 0; i < count; i++)
            {
                currentV = mlts[i];
                if (i == count - 1)
                {
                    nextV = mlts[0];
                }
                else
                {
                    nextV = mlts[i + 1];
                }
                if (System.Math.Abs(currentV - nextV) < StepTextParser.Tolerance)
                {
                    k++;
                }
                else
                {
                    k++;
                    stpknt.Amount = currentV;
                    stpknt.Steps = k;
                    l.Add(stpknt);
                    k = 0;
                }
            }
        }
        /// <summary>
        /// Rebuilds both controlPoints and weights from the given grid. Each row is copied into a
        /// new list that holds the same CartesianPoint objects, and each point's weight is its
        /// fourth coordinate. Every coordinate array therefore needs at least four entries; points
        /// built by CartesianPoint.ResolveValue carry only three.
        /// </summary>
        private void LoadControlPoints(List<List<CartesianPoint>> cp)
        {
            this.weights = new List<List<double>>();
            this.controlPoints = new List<List<CartesianPoint>>();
            for (int i = 0; i < cp.Count; i++)
            {
                List<CartesianPoint> lcp = cp[i];
                List<double> lst = new List<double>();
                List<CartesianPoint> l2 = new List<CartesianPoint>();

                int j;
                for (j = 0; j < lcp.Count; j++)
                {
                    l2.Add(lcp[j]);
                    double wt = lcp[j].Coordinates[3];
                    lst.Add(wt);
                }
                this.controlPoints.Add(l2);
                // Goes through GetWeights, which returns the field itself, so the row lands in
                // this.weights alongside the matching control-point row.
                this.GetWeights().Add(lst);
            }
        }

        /// <summary>
        /// Formats each row of weights with FormatList and appends the joined text to st, keeping
        /// whatever st already held. Each row is copied into a new list before formatting, so
        /// FormatList never receives the stored row.
        /// </summary>
        private void WriteWeights(ref string st)
        {
            int i;
            string keystr0 = string.Empty;
            i = 0;
            // Rows are joined with the separator ListSeparator placed between them only, not after the last
            // one.
            foreach (List<double> currentList in this.weights)
            {
                i++;
                List<double> cd = new List<double>();
                foreach (double val in currentList)
                {
                    cd.Add(val);
                }
                string temp0 = string.Empty;
                StepTextParser.FormatList(cd, ref temp0);
                if (this.weights.Count > i)
                {
                    temp0 = temp0 + StepTextParser.ListSeparator;
                }
                keystr0 = keystr0 + temp0;
            }
            st = st + keystr0;
        }
        #endregion

    }
}
