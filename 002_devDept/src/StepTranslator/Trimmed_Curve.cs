/*
 * Reads and writes the STEP trimmed_curve record, which is a basis curve cut either by two
 * parameter values or by two point references. An object built from text works in two ResolveValue
 * calls. While State is Initial, it parses its field string into ids and numbers. On the next call
 * it looks those ids up in the shared entity table to reach the basis curve and point objects, and
 * it moves to Resolved once the curve is found. The two public constructors take a curve and its
 * trim data directly instead. WriteEntity writes the basis curve first, then any trim points, then
 * one TRIMMED_CURVE line that cites their new ids, and returns that line's id.
 */
namespace StepTranslator
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.Globalization;

    using devDept.Geometry;

    // ENTITY trimmed_curve
    //    SUBTYPE OF ( bounded_curve );
    //       basis_curve    : curve;
    //       trim_1         : SET [1:2] OF trimming_select;
    //       trim_2         : SET [1:2] OF trimming_select;
    //       sense_agreement: BOOLEAN;
    //       master_rep     : trimming_preference;
    //  END_ENTITY; -- trimmed_curve 
    public class Trimmed_Curve : StepEntity
    {
        /// <summary>
        /// Raw point ids collected while parsing, in read order. The Parsed step of ResolveValue
        /// turns them into point3DS entries. Only the constructor that takes the entity table
        /// creates this list, so it stays null for objects made from a StepCurve.
        /// </summary>
        readonly List<int> indexOfpoint3D;
        string LayerName;
        /// <summary>
        /// Id of the basis curve read from the text. It is -1 when the field did not parse as an
        /// integer.
        /// </summary>
        int indexOfcurve;

        internal StepEntity basisCurve;
        /// <summary>
        /// Trim parameters. -1 marks a value that was not read or did not parse. The parameter
        /// constructor stores its arguments here, and the point constructor leaves them at 0.
        /// </summary>
        double uEndValue;
        double uStartvalue;
        /// <summary>
        /// These hold point ids, stored as doubles, read when a trim is given by point inside a
        /// parameter-form record. Both must be above zero for ResolveValue to load trim points in
        /// that form.
        /// </summary>
        double vEndValue;
        double vStartvalue;
        /// <summary>
        /// True when the trims are points. It is set from the text by the presence of
        /// CARTESIAN_POINT, or passed to a public constructor, and it selects both the lookup path
        /// in ResolveValue and the output layout in WriteEntity.
        /// </summary>
        bool isCarteisian;
        /// <summary>
        /// Resolved trim points. Entries may be null where an id did not lead to a CartesianPoint,
        /// and in parameter form the list stays null unless both point ids were read.
        /// </summary>
        List<CartesianPoint> point3DS;

        /// <summary>
        /// Read from the sense field, where only the exact text .T. gives true. WriteEntity writes
        /// it back as .T. or .F.
        /// </summary>
        public bool sense;


        internal Trimmed_Curve(int localID, string Name, string input_value, Hashtable stepListHTable1)
            : base(localID, Name, input_value, stepListHTable1)
        {
            // Sentinel starting values: -1 means no curve id and no parameter read yet.
            // ResolveValue overwrites them as far as the text allows.
            indexOfcurve = -1;
            basisCurve = null;
            uEndValue = -1;
            uStartvalue = -1;
            vEndValue = -1;
            vStartvalue = -1;

            this.sense = false;
            isCarteisian = false;

            indexOfpoint3D = new List<int>();
            // When State starts at Initial, this call only parses, because that step ends by
            // setting Parsed. The id lookups happen on a later ResolveValue call, once the table
            // holds the referenced entities.
            ResolveValue();
        }

        /// <summary>
        /// Parameter form without text. point3DS stays null, so a non-Cartesian object made here is
        /// written by WriteEntity in the .PARAMETER. layout with these two values.
        /// </summary>
        public Trimmed_Curve(StepCurve step_cur, double parameter1, double parameter2, bool isCartesian)
        {
            basisCurve = step_cur.curve;
            isCarteisian = isCartesian;
            uStartvalue = parameter1;
            uEndValue = parameter2;
        }

        /// <summary>
        /// Point form without text. The two coordinate arrays become new CartesianPoint objects,
        /// which WriteEntity writes as fresh point records; the u parameters stay at 0.
        /// </summary>
        public Trimmed_Curve(StepCurve step_cur, double[] point1, double[] point2, bool isCartesian)
        {
            point3DS = new List<CartesianPoint>();
            isCarteisian = isCartesian;
            basisCurve = step_cur.curve;

            CartesianPoint p1 = new CartesianPoint(point1);
            point3DS.Add(p1);

            CartesianPoint p2 = new CartesianPoint(point2);
            point3DS.Add(p2);

        }

        public string Layer
        {
            set
            {
                LayerName = value;
            }
            get
            {
                return LayerName;
            }
        }

        /// <summary>
        /// Advances through Initial, Parsed and Resolved, one step per call. solved becomes true
        /// only after the basis curve has been found.
        /// </summary>
        internal override void ResolveValue()
        {
            solved = false;

            String line, line1;
            string tmp1;

            int endIndex;
            string tmp2, tmp3;

            double value;

            int result;


            switch (State)
            {

                case ParseState.Initial:
                    #region Step1 Parsing Trimmed_Curve Entity
                    //     #hhh = TRIMMED_CURVE ( 'name', curve_ref, 
                    //                                 { CARTESIAN_POINT('',(px,py,pz))  -> "#(point1) & #(point2)" } 
                    //                                 { POINT('',(parameter_value)) -> "parameter1 & parameter2" }, 
                    //                                 { SENSE } |
                    //                                 { UNSPECIFIED } )

                    tmp1 = valueStr;
                    line = string.Empty;
                    // The whole field string decides the form. If CARTESIAN_POINT appears
                    // anywhere, the trims are read as point references; otherwise they are read as
                    // parameter values.
                    if (tmp1.Contains("CARTESIAN_POINT"))
                    {
                        this.isCarteisian = true;
                        // The first field taken is read as the basis-curve reference: it is
                        // trimmed, its first character is dropped, and the rest must parse as an
                        // integer, so #12 gives 12.
                        StepTextParser.Split_1(ref tmp1, ref line);
                        line = line.Trim();
                        line = line.Remove(0, 1);

                        int index;
                        if (int.TryParse(line, out index))
                            this.indexOfcurve = index;
                        else
                            this.indexOfcurve = -1;


                        StepTextParser.Split_1(ref tmp1, ref line);
                        line = line.Trim();
                        endIndex = line.IndexOf('(');

                        #region index of point1
                        // For a field such as ( #34 ), the code removes everything through the
                        // first '(', trims, drops one more character (the #), and parses the
                        // digits before ')', giving 34. A field without '(' adds no id.
                        if (endIndex > -1)
                        {
                            endIndex = line.IndexOf('(');
                            line = line.Remove(0, 1);
                            line = line.Remove(0, endIndex);
                            line = line.Trim();

                            line = line.Remove(0, 1);
                            endIndex = line.IndexOf(')');

                            // On a failed parse TryParse leaves result at 0, and that 0 is still
                            // added, so each bracketed field contributes exactly one entry.
                            if (int.TryParse(line.Substring(0, endIndex), NumberStyles.Integer, CultureInfo.InvariantCulture, out result))
                            {
                                indexOfpoint3D.Add(result);
                            }
                            else
                            {
                                indexOfpoint3D.Add(result);
                            }
                        }
                        #endregion index of point1

                        #region index of point2
                        // The second point field is read by the same steps. If it has no '(', the
                        // list ends up with fewer than two ids.
                        StepTextParser.Split_1(ref tmp1, ref line);
                        endIndex = line.IndexOf('(');
                        if (endIndex > -1)
                        {
                            endIndex = line.IndexOf('(');
                            line = line.Remove(0, 1);
                            line = line.Remove(0, endIndex);
                            line = line.Trim();

                            line = line.Remove(0, 1);
                            endIndex = line.IndexOf(')');

                            if (int.TryParse(line.Substring(0, endIndex), NumberStyles.Integer, CultureInfo.InvariantCulture, out result))
                            {
                                indexOfpoint3D.Add(result);
                            }
                            else
                            {
                                indexOfpoint3D.Add(result);
                            }
                        }
                        #endregion index of point2

                    }
                    else
                    {

                        // Parameter form: the basis-curve id is read the same way as in the point
                        // form.
                        StepTextParser.Split_1(ref tmp1, ref line);
                        line = line.Trim();
                        line = line.Remove(0, 1);

                        int index;
                        if (int.TryParse(line, out index))
                            this.indexOfcurve = index;
                        else
                            this.indexOfcurve = -1;


                        // Parsing Start Parameter
                        #region Parameter1
                        StepTextParser.Split_1(ref tmp1, ref line);
                        line = line.Trim();
                        endIndex = line.IndexOf('(');

                        tmp2 = string.Empty;
                        // A field such as (PARAMETER_VALUE(64.87)) loses its first character, then
                        // the text through the next '(' is cut away, and the number before ')' is
                        // parsed, giving 64.87. If the field has no '(', uStartvalue stays -1.
                        if (endIndex > -1)
                        {
                            endIndex = line.IndexOf('(');
                            line = line.Remove(0, 1);
                            line = line.Remove(0, endIndex);
                            line = line.Trim();

                            // A CARTESIAN_POINT here is a point trim inside a parameter-form
                            // record. An integer id is tried on the text after the first
                            // character. The start parameter is then read from the rest of the
                            // record, before its first comma, between the first '(' and the
                            // following ')'. The extra Split_1 advances tmp1 once more.
                            if (line.Contains("CARTESIAN_POINT"))
                            {
                                line = line.Remove(0, 1);

                                int startIndex;
                                if (int.TryParse(line, out startIndex))
                                {
                                    vStartvalue = startIndex;
                                }
                                else
                                {
                                    vStartvalue = -1;
                                }

                                line = tmp1;
                                endIndex = line.IndexOf(',');
                                line = line.Substring(0, endIndex);

                                endIndex = line.IndexOf('(');
                                line = line.Remove(0, endIndex);
                                line = line.Remove(0, 1).Trim();
                                endIndex = line.IndexOf(')');


                                if (Utility.DoubleTryParse(line.Substring(0, endIndex), out value))
                                {
                                    uStartvalue = value;
                                }
                                else
                                {
                                    uStartvalue = -1;
                                }

                                StepTextParser.Split_1(ref tmp1, ref line);
                            }
                            else
                            {
                                // A '(' after position 0 is cut away together with the text before
                                // it. If there is none, the number is taken straight from the
                                // start of the text up to ')'.
                                if (line.IndexOf('(') > 0)
                                {
                                    endIndex = line.IndexOf('(');
                                    line = line.Remove(0, endIndex);
                                    line = line.Trim();
                                    line = line.Remove(0, 1);
                                }

                                endIndex = line.IndexOf(')');
                                if (Utility.DoubleTryParse(line.Substring(0, endIndex), out value))
                                {
                                    uStartvalue = value;
                                }
                                else
                                {
                                    uStartvalue = -1;
                                }
                            }
                        }
                        #endregion paramete1

                        // Parsing End Parameter
                        #region Parameter2
                        StepTextParser.Split_1(ref tmp1, ref line);
                        // The end field follows the same rules as the start and fills uEndValue
                        // and vEndValue.
                        endIndex = line.IndexOf('(');

                        if (endIndex > -1)
                        {
                            endIndex = line.IndexOf('(');
                            line = line.Remove(0, 1);
                            line = line.Remove(0, endIndex);
                            line = line.Trim();

                            if (line.Contains("CARTESIAN_POINT"))
                            {
                                line = line.Remove(0, 1);
                                int endIndex2;
                                if (int.TryParse(line, out endIndex2))
                                    vEndValue = endIndex2;
                                else
                                    vEndValue = -1;


                                line = tmp1;
                                endIndex = line.IndexOf(',');
                                line = line.Substring(0, endIndex);

                                endIndex = line.IndexOf('(');
                                line = line.Remove(0, endIndex);
                                line = line.Remove(0, 1).Trim();
                                endIndex = line.IndexOf(')');

                                if (Utility.DoubleTryParse(line.Substring(0, endIndex), out value))
                                    uEndValue = value;
                                else
                                    uEndValue = -1;

                                StepTextParser.Split_1(ref tmp1, ref line);
                            }
                            else
                            {
                                if (line.IndexOf('(') > 0)
                                {
                                    endIndex = line.IndexOf('(');
                                    line = line.Remove(0, endIndex);
                                    line = line.Trim();
                                    line = line.Remove(0, 1);
                                }

                                endIndex = line.IndexOf(')');
                                if (Utility.DoubleTryParse(line.Substring(0, endIndex), out value))
                                    uEndValue = value;
                                else
                                    uEndValue = -1;
                            }


                        }
                        else if ((endIndex == -1) && line.Contains("CARTESIAN_POINT"))
                        {
                            // This branch handles a field with no '(' that names CARTESIAN_POINT.
                            // From the character after the first, the text up to ')' is read as
                            // the start point id and stored in both vStartvalue and
                            // indexOfpoint3D; on a failed parse, 0 is added to the list while
                            // vStartvalue becomes -1.
                            line = line.Remove(0, 1);
                            endIndex = line.IndexOf(')');
                            line = line.Substring(0, endIndex);

                            int endIndex2;
                            if (int.TryParse(line, out endIndex2))
                                this.vStartvalue = endIndex2;
                            else
                                this.vStartvalue = -1d;

                            indexOfpoint3D.Add(endIndex2);


                            // The end parameter comes from the rest of the record before its first
                            // comma. The code takes the text after the first '(' up to ')', then
                            // the part after a further '(', and parses that as a double.
                            line1 = tmp1;
                            endIndex = line1.IndexOf(',');
                            line1 = line1.Substring(0, endIndex);

                            endIndex = line1.IndexOf('(');
                            line1 = line1.Remove(0, endIndex).Remove(0, 1).Trim();
                            endIndex = line1.IndexOf(')');

                            tmp3 = line1.Substring(0, endIndex);

                            endIndex = tmp3.IndexOf('(');

                            tmp2 = tmp3.Remove(0, endIndex + 1).Trim();
                            if (Utility.DoubleTryParse(tmp2, out value))
                                uEndValue = value;
                            else
                                uEndValue = -1d;

                            tmp2 = string.Empty;
                            StepTextParser.Split_1(ref tmp1, ref tmp2);

                            // The end point id is read from the remaining text, after its first
                            // character and up to ')'. When both ids are above zero, the Parsed
                            // step loads these two points.
                            tmp2 = tmp1.Remove(0, 1);
                            endIndex = tmp2.IndexOf(')');
                            tmp2 = tmp2.Substring(0, endIndex);

                            int endIndex1;
                            if (int.TryParse(tmp2, out endIndex1))
                                this.vEndValue = endIndex1;
                            else
                                this.vEndValue = -1d;

                            indexOfpoint3D.Add(endIndex1);


                            StepTextParser.Split_1(ref tmp1, ref line);
                            line = tmp1.Trim();
                        }

                        #endregion Parameter2

                    }

                    // Parsing Sense
                    StepTextParser.Split_1(ref tmp1, ref line);
                    line = line.Trim();
                    // Any text other than exactly .T., including .F., leaves sense false.
                    if (line == ".T.")
                        this.sense = true;
                    else
                        this.sense = false;

                    #endregion

                    solved = false;
                    // The next ResolveValue call performs the table lookups.
                    State = ParseState.Parsed;
                    break;
                case ParseState.Parsed:
                    #region Step2  - Checking the reference entity
                    // Point form: every collected id is looked up. A missing or non-point entity
                    // is stored as null rather than skipped, which keeps the list aligned with the
                    // read order.
                    if (isCarteisian)
                    {
                        basisCurve = FindEntity(indexOfcurve, stepListHTable);
                        point3DS = new List<CartesianPoint>();
                        int index;
                        CartesianPoint entity_cs;

                        for (int i = 0; i < indexOfpoint3D.Count; i++)
                        {
                            index = indexOfpoint3D[i];
                            entity_cs = FindEntity(index, stepListHTable) as CartesianPoint;
                            point3DS.Add(entity_cs);
                        }

                    }
                    else
                    {
                        basisCurve = FindEntity(indexOfcurve, stepListHTable);
                        // In parameter form, points are loaded only when both point ids are above
                        // zero. A record with purely numeric trims keeps point3DS null and is
                        // later written in the .PARAMETER. layout.
                        if ((vStartvalue > 0) && (vEndValue > 0))
                        {
                            point3DS = new List<CartesianPoint>();
                            int index;
                            CartesianPoint entity_cs;

                            for (int i = 0; i < indexOfpoint3D.Count; i++)
                            {
                                index = indexOfpoint3D[i];
                                entity_cs = FindEntity(index, stepListHTable) as CartesianPoint;
                                point3DS.Add(entity_cs);
                            }
                        }
                    }
                    // Without a basis curve, the state stays Parsed and solved stays false, so a
                    // later call retries the lookup.
                    if (basisCurve != null)
                    {
                        solved = true;
                        State = ParseState.Resolved;
                    }
                    break;

                    #endregion
                case ParseState.Resolved:
                    // Further calls change nothing and only report success.
                    solved = true;
                    break;
            }
        }

        /// <summary>
        /// Call this after ResolveValue has reached Resolved, or after a public constructor,
        /// because it first writes basisCurve and cites the id that write returns. A basis curve of
        /// none of the listed types leaves that id at -1. The return value is the id of the new
        /// TRIMMED_CURVE record, not the id of the basis curve.
        /// </summary>
        internal int WriteEntity()
        {
            int index = -1;
            int temproryCustomStepCount = -1;

            if (basisCurve is ArcEntity)
            {
                index = (basisCurve as ArcEntity).ConvertWriteString();
            }
            else if (basisCurve is BoundedCurve)
            {
                index = (basisCurve as BoundedCurve).WriteToStream();
            }
            else if (basisCurve is StepQuasiUniformCurve)
            {
                index = (basisCurve as StepQuasiUniformCurve).WriteDescription();
            }
            else if (basisCurve is CompositeCurve2)
            {
                index = (basisCurve as CompositeCurve2).ConvertWriteString();
            }
            else if (basisCurve is AxisDirectionEntity)
            {
                // The trim points, when both are present, are copied onto the line before it is
                // written, so the written line spans them; a record read without two trim points
                // leaves the line as it is.
                AxisDirectionEntity polyline = basisCurve as AxisDirectionEntity;
                if (point3DS != null && point3DS.Count > 1 && point3DS[0] != null && point3DS[1] != null)
                    polyline.SetCoordinates(point3DS[0].Coordinates, point3DS[1].Coordinates);
                index = polyline.LogDirection();
            }
            else if (basisCurve is ConeEntity)
            {
                index = (basisCurve as ConeEntity).ConvertWriteString();
            }
            else if (basisCurve is CurveEntity2)
            {
                index = (basisCurve as CurveEntity2).ConvertWriteString();
            }
            else if (basisCurve is StepPlaneDefinition)
            {
                index = (basisCurve as StepPlaneDefinition).WriteReport();
            }

            string sense = string.Empty;

            if (this.sense)
                sense = ".T.";
            else
                sense = ".F.";

            string name = string.Empty;

            // Every trim point is written again as a new point record, and only the first two ids
            // are cited. Example: basis curve 12 and point ids 34 and 35 give "12,(34),(35),.T.,"
            // followed by the trimming preference .CARTESIAN.. A trim read as no point, or missing
            // from the record, is cited as -1, as an unlisted basis curve is.
            if (isCarteisian)
            {
                string curveType = ".CARTESIAN.";

                List<int> idPoints = new List<int>();
                foreach (CartesianPoint point3D in point3DS)
                {
                    int IDPoint = point3D == null ? -1 : CartesianPoint.WriteCoordinates3D(point3D.Coordinates);
                    idPoints.Add(IDPoint);
                }
                while (idPoints.Count < 2)
                    idPoints.Add(-1);

                string value_cs = string.Empty;
                StepTextParser.toWrite(idPoints, ref value_cs);

                temproryCustomStepCount = ReportWriter.createEntity(Utility.TRIMMED_CURVE, ref name);
                string value = string.Format("{0},({1}),({2}),{3},{4}", index, idPoints[0], idPoints[1], sense, curveType);
                name += value;
            }
            else
            {
                // Parameter values with trim points give this layout: curve id, both parameters in
                // brackets, sense, the CARTESIAN_POINT constant, then the first two new point ids.
                // At least two points must be present, because idPoints[1] is read.
                if (point3DS != null)
                {
                    List<int> idPoints = new List<int>();
                    foreach (CartesianPoint point3D in point3DS)
                    {
                        int IDPoint = CartesianPoint.WriteCoordinates3D(point3D.Coordinates);
                        idPoints.Add(IDPoint);
                    }
                    string curveType = Utility.CARTESIAN_POINT;


                    // The invariant culture makes the decimal separator a dot, whatever the
                    // machine's locale.
                    string _uStrartvalue = this.uStartvalue.ToString(Utility.GEOMETRY_FORMAT, CultureInfo.InvariantCulture.NumberFormat);
                    string _uEndValue = this.uEndValue.ToString(Utility.GEOMETRY_FORMAT, CultureInfo.InvariantCulture.NumberFormat);


                    temproryCustomStepCount = ReportWriter.createEntity(Utility.TRIMMED_CURVE, ref name);
                    string value = string.Format("{0},({1}),({2}),{3},{4},{5},{6}", index, _uStrartvalue, _uEndValue, sense, curveType, idPoints[0], idPoints[1]);
                    name += value;
                }
                else
                {
                    //	#416237 = TRIMMED_CURVE('',#416196, (PARAMETER_VALUE(64.8719711951) ),(PARAMETER_VALUE( 65.6767890203)),.T.,.UNSPECIFIED.);
                    string curveType = ".PARAMETER.";

                    string _uStrartvalue = this.uStartvalue.ToString(Utility.GEOMETRY_FORMAT, CultureInfo.InvariantCulture.NumberFormat);
                    string _uEndValue = this.uEndValue.ToString(Utility.GEOMETRY_FORMAT, CultureInfo.InvariantCulture.NumberFormat);


                    temproryCustomStepCount = ReportWriter.createEntity(Utility.TRIMMED_CURVE, ref name);
                    string value = string.Format("{0},({1}),({2}),{3},{4}", index, _uStrartvalue, _uEndValue, sense, curveType);
                    name += value;
                }
            }

            // ReportWriter.createEntity has already returned the record id and started name; the
            // finished line goes to the shared entity writer.
            ReportWriter.GetEntityWriter().WriteLine(name);

            return temproryCustomStepCount;
        }

        /// <summary>
        /// Returns -1 when the text gave no value, and 0 for an object made from points.
        /// </summary>
        internal double GetStartParameter()
        {
            return this.uStartvalue;
        }

        internal double GetEndParameter()
        {
            return this.uEndValue;
        }

        public bool IsCarteisian
        {
            get
            {
                return this.isCarteisian;
            }
        }

        /// <summary>
        /// Returns the live list, not a copy. It may be null or contain null entries.
        /// </summary>
        internal List<CartesianPoint> GetTrimPoints()
        {
            return this.point3DS;
        }

    }
}
