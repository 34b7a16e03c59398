/*
 * Walks a model's records corner by corner and yields one value per distinct side. Each value is
 * built from the side's two vertex dsc values and the id stored on the extra attached there. It
 * uses the same lower-Revision rule as BuildMeshGraph, so a side shared by two records is reported
 * once.
 */
using System;
using System.Collections.Generic;

sealed class TopologyEnumerator : IEnumerator<adn>
{
    IEnumerator<ThreeSlotRecord> tenum;

    LinkEntry triangle,
       prevTri;
    ExtraEntry eTriFa;
    adn tEdge;
    Node2 vA,
           vB;
    public TopologyEnumerator(Model input)
    {
        tenum = input.fnm.Values.GetEnumerator();
        // The constructor moves to the first record at once. MoveNext returns false immediately if
        // that leaves triangle.apd null.
        tenum.MoveNext();
        triangle.apd = tenum.Current;
        triangle.ape = 0;
    }

    #region IEnumerator<Edge> Members

    public adn Current
    {
        get { return tEdge; }
    }

    #endregion

    #region IDisposable Members

    public void Dispose()
    {
        tenum.Dispose();
    }

    #endregion

    #region IEnumerator Members

    object System.Collections.IEnumerator.Current
    {
        get { return tEdge; }
    }

    public bool MoveNext()
    {
        if (triangle.apd == null)
        {
            return false;
        }
        tEdge = null;
        while (tEdge == null)
        {
            if (triangle.ape == 3)
            {
                if (!tenum.MoveNext())
                    return false;

                triangle.apd = tenum.Current;
                triangle.ape = 0;
            }

            triangle.aph(ref prevTri);
            // A side is reported only from the record with the lower Revision, or when the
            // neighbour Revision is -1.
            if ((triangle.apd.Revision < prevTri.apd.Revision) || (prevTri.apd.Revision == -1))
            {
                vA = triangle.apr();
                vB = triangle.aps();
                triangle.aph(ref eTriFa);
                tEdge = new adn(vA.dsc, vB.dsc, eTriFa.gaf.bqf);
            }

            // ape advances even after a match, so the next MoveNext resumes at the following
            // corner.
            triangle.ape++;
        }
        return true;
    }

    public void Reset()
    {
        tenum.Reset();
    }

    #endregion
}
