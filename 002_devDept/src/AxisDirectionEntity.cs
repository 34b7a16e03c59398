/*
 * Reads a STEP entity whose parameters reference a point and a vector, and resolves those two
 * references over separate passes. It can also write an equivalent entity back out. The Hashtable
 * constructor runs ResolveValue once, and that pass only parses the two ids. A later call must
 * look them up in stepListHTable. The other two constructors set coordinates or build the point
 * and vector directly for LogDirection, which writes the direction and the point first and then a
 * line that references both.
 */
using System;
using sac = System.Collections;
using System.Collections.Generic;

sealed class AxisDirectionEntity : StepTranslator.StepEntity
{
    //Local Properties
    int pointId,
           vectorId;

    internal StepTranslator.CartesianPoint point;
    internal StepTranslator.StepVector vector;
    /// <summary>
    /// Set by the two-array constructor or by SetCoordinates. LogDirection picks its branch by
    /// whether both are non-null.
    /// </summary>
    double[] startCoordinates,
           endCoordinates;

    //Constructors
    internal AxisDirectionEntity(int n1, string name, string value, sac.Hashtable entityHashtable) : base(n1, name, value, entityHashtable) 
    {
        // -1 marks an id that has not been parsed or did not parse. The Unsolved pass of
        // ResolveValue replaces both.
        this.pointId = -1;
        this.vectorId = -1;
        this.ResolveValue();
    }
    /// <summary>
    /// Leaves point and vector unset, so with non-null arrays LogDirection takes its start/end
    /// branch for entities built this way.
    /// </summary>
    internal AxisDirectionEntity(Double[] InputI, Double[] InputJ)
    {
        startCoordinates = InputI; endCoordinates = InputJ;
    }
    /// <summary>
    /// Builds the point and vector at once, with no STEP parsing. Because no coordinates are set,
    /// LogDirection takes its last branch.
    /// </summary>
    internal AxisDirectionEntity(Double[] origin, Double magnitude, Double[] direction)
    {
        this.point = new StepTranslator.CartesianPoint(origin);
        this.vector = new StepTranslator.StepVector(ref magnitude, ref direction);
    }

    /// <summary>
    /// Advances one state per call. Unsolved parses the two ids and moves to Parsed, Parsed moves
    /// to Solved only when both references resolve, and Solved just sets solved. solved is cleared
    /// first, so any call that does not reach Solved reports false.
    /// </summary>
    internal override void ResolveValue()
    {
        base.solved = false;
        switch (base.State)
        {
            default:
                return;

            case ParseState.Unsolved:
                {
                    //Clean paramters String
                    string text = base.valueStr;
                    int i = text.IndexOf(StringLookup.fiz(1484106139));
                    while (i > -1)
                    {
                        text = text.Remove(0, 1);
                        i = text.IndexOf(StringLookup.fiz(1484106139));
                    }
                    // Deletes the character at each index IndexOf reports and searches again,
                    // stopping only once the text no longer occurs.
                    i = text.IndexOf(StringLookup.fiz(1484106115));
                    while (i > -1)
                    {
                        text = text.Remove(i, 1);
                        i = text.IndexOf(StringLookup.fiz(1484106115));
                    }

                    //Resolve References
                    string token = string.Empty;
                    // Trimming and dropping the first character turns a token such as "#12" into
                    // 12. A token that does not parse leaves pointId at -1.
                    StepTextParser.cvk(ref text, ref token);
                    int id = 0;
                    token = token.Trim();
                    token = token.Remove(0, 1);
                    if (int.TryParse(token, out id))
                    {
                        this.pointId = id;
                    }
                    else
                    {
                        this.pointId = -1;
                    }
                    // The next cvk call supplies the vector id, which is parsed the same way.
                    StepTextParser.cvk(ref text, ref token);
                    token = token.Trim();
                    token = token.Remove(0, 1);
                    if (int.TryParse(token, out id))
                    {
                        this.vectorId = id;
                    }
                    else
                    {
                        this.vectorId = -1;
                    }

                    base.solved = false;
                    base.State = ParseState.Parsed;
                    return;
                }
            case ParseState.Parsed:
                {
                    // The as casts turn a referenced entity of another type into null. That keeps
                    // the state at Parsed, so the next call runs this lookup again.
                    this.point = base.FindEntity(this.pointId, base.stepListHTable) as StepTranslator.CartesianPoint;
                    this.vector = base.FindEntity(this.vectorId, base.stepListHTable) as StepTranslator.StepVector;

                    if (this.point != null && this.vector != null)
                    {
                        base.solved = true;
                        base.State = ParseState.Solved;
                        return;
                    }

                    break;
                }
            case ParseState.Solved:
                base.solved = true;
                break;
        }
    }

    internal void SetCoordinates(Double[] StartPoint, Double[] EndPoint) { this.startCoordinates = StartPoint; this.endCoordinates = EndPoint; }

    /// <summary>
    /// Chooses how to write the direction from what is set. Start/end coordinates alone pass the
    /// difference end minus start to WriteNormalized. Otherwise the vector's orientation and
    /// magnitude go to WriteScaled, and point's coordinates replace startCoordinates before being
    /// written. directionId is filled through ref and pointIndex comes from WriteCoordinates3D.
    /// Both are formatted into the new line, and the id from ReportWriter.bsh is returned.
    /// </summary>
    internal int LogDirection()
    {
        int directionId = -1,
            pointIndex = -1;
        double[] difference = new double[3];

        if (this.startCoordinates != null && this.endCoordinates != null && this.vector != null) //Start/End plus Vector
        {
            StepTranslator.StepVector.WriteScaled(this.vector.orientation.Components, this.vector.Magnitude, ref directionId);
            this.startCoordinates = this.point.Coordinates;
            pointIndex = StepTranslator.CartesianPoint.WriteCoordinates3D(startCoordinates);
        }
        else if (this.startCoordinates != null && this.endCoordinates != null)            //Start/End
        {
            // With start (1, 2, 3) and end (4, 6, 3), the difference passed on is (3, 4, 0).
            ComputeDifference(startCoordinates, endCoordinates, ref difference);
            StepTranslator.StepVector.WriteNormalized(difference, ref directionId);
            pointIndex = StepTranslator.CartesianPoint.WriteCoordinates3D(startCoordinates);
        }
        else                                                                             //Vector
        {
            StepTranslator.StepVector.WriteScaled(this.vector.orientation.Components, this.vector.Magnitude, ref directionId);
            this.startCoordinates = this.point.Coordinates;
            pointIndex = StepTranslator.CartesianPoint.WriteCoordinates3D(startCoordinates);
        }

        //Write new Text
        string line = string.Empty;
        int id = ReportWriter.bsh(StringLookup.fiz(1484115379), ref line);
        string parameters = string.Format(StringLookup.fiz(1484119052), pointIndex, directionId);
        line += parameters;
        ReportWriter.bsm().WriteLine(line);
        return id;
    }

    //private Support
    private void ComputeDifference(double[] InputI, double[] InputJ, ref double[] Output)
    {
        // Both inputs need at least three entries, and Output must already hold three slots. Only
        // the first three components are read and written.
        Double wxx = InputJ[0] - InputI[0],
               wyy = InputJ[1] - InputI[1],
               wzz = InputJ[2] - InputI[2];

        Output[0] = wxx;
        Output[1] = wyy;
        Output[2] = wzz;

    }

}
