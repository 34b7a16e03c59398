/*
 * Turns the result values stored on the mesh nodes and elements into colour-plot data for
 * whichever quantity currentPlot selects, then rebuilds the colour texture and recompiles the mesh
 * for drawing. ComputePlot first refuses plot types that do not fit the kind of study, then resets
 * the two accumulators beamScale and maxPlotValue. Each case feeds its values through the
 * TrackExtremes helpers, hands the legend and the tracked range to UpdateMinMaxPlot, and writes
 * the values into node plotValue or element plotValues. The Movements cases finish with
 * UpdateLinearElementPlots, the Stress cases with UpdateQuadraticElementPlots, and the beam force
 * and moment cases sample each beam along its length. The method ends by calling Regen, building a
 * section plot for a clipping plane, or updating the bounding box, then compiling and clearing
 * RegenMode.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using devDept.Geometry;
using devDept.Graphics;

namespace devDept.Velsadex.Entities
{
    public partial class FemMesh : Entity, IFace
    {
        /// <summary>
        /// Call this only after results are stored on vertices (as Fem.Node or Fem.NodeBeam) and on
        /// elements; every cast below throws InvalidCastException if an entry has another type. The
        /// viewportLayout supplies the render context for the texture and compile step. The legend
        /// receives the value range and also supplies the colour table. When the plot type does not
        /// fit the study, the method returns before touching plot data, the texture or RegenMode.
        /// </summary>
        public void ComputePlot(ViewportLayout viewportLayout, Legend legend)
        {
            // In a study that is not a beam study, the ten beam-only plot types listed here end
            // the call at once. Nothing below runs, so the previous plot values, the colour
            // texture and RegenMode stay as they were.
            if (!IsBeamStudy)
            {
                if (currentPlot == plotType.Rx ||
                    currentPlot == plotType.Ry ||
                    currentPlot == plotType.Rz ||
                    currentPlot == plotType.AxialForce ||
                    currentPlot == plotType.BeamBendingMomentV ||
                    currentPlot == plotType.BeamBendingMomentW ||
                    currentPlot == plotType.TwistAngle ||
                    currentPlot == plotType.TorsionMoment ||
                    currentPlot == plotType.ShearForceV ||
                    currentPlot == plotType.ShearForceW)
                    return;
            }

            // Beam studies refuse the eleven node-based plots from P1 to Tresca in the same way.
            // Beam results are read only through the Movements cases and the force and moment
            // cases further down.
            if (IsBeamStudy)
            {
                if (currentPlot == plotType.P1 ||
                    currentPlot == plotType.P2 ||
                    currentPlot == plotType.P3 ||
                    currentPlot == plotType.Sx ||
                    currentPlot == plotType.Sy ||
                    currentPlot == plotType.Sz ||
                    currentPlot == plotType.Txy ||
                    currentPlot == plotType.Txz ||
                    currentPlot == plotType.Tyz||
                    currentPlot == plotType.VonMises ||
                    currentPlot == plotType.Tresca)
                    return;
            }

            // A Beam2D study also refuses Rx, Ry, BeamBendingMomentV, TwistAngle, TorsionMoment
            // and ShearForceW. Of the beam-only plots it keeps Rz, AxialForce, ShearForceV and
            // BeamBendingMomentW, which matches the Fem.Beam2D branches in the AxialForce,
            // ShearForceV and BeamBendingMomentW cases.
            if (IsBeam2DStudy)
            {
                if (currentPlot == plotType.Rx ||
                currentPlot == plotType.Ry ||
                currentPlot == plotType.BeamBendingMomentV ||
                currentPlot == plotType.TwistAngle ||
                currentPlot == plotType.TorsionMoment ||
                currentPlot == plotType.ShearForceW)
                    return;
            }

            // beamScale starts at Double.MaxValue and maxPlotValue at Double.MinValue, the usual
            // seeds for a running minimum and maximum. Resetting them on every call keeps a
            // previous plot's range out of this one before they go by ref to UpdateMinMaxPlot.
            beamScale = Double.MaxValue;
            maxPlotValue = Double.MinValue;

            // Each case reads one quantity, tracks its extremes, passes the legend and the
            // accumulated range to UpdateMinMaxPlot, and then writes the values to be coloured.
            // Tracking has to finish before UpdateMinMaxPlot is called, because the range reaches
            // it by ref. A plotType with no case here, such as None, goes straight to the texture
            // and compile steps.
            switch (currentPlot)
            {
                #region Movements

                // Ux: every vertex is tracked along with its index i, and beam elements get their
                // own plot values. Each node's plotValue is then set to Ux, and the result goes to
                // UpdateLinearElementPlots.
                case plotType.Ux:
                    for (int i = 0; i < vertices.Length; i++)
                    {
                        Fem.Node data = (Fem.Node)vertices[i];
                        TrackExtremesByNode(data.Ux, i);
                    }
                    // Beam studies also refresh each element's own plot values. The casts assume
                    // every element has the same type: in a Beam2D study each element must be a
                    // Fem.Beam2D, and in other beam studies a Fem.Beam, or the cast throws.
                    if (IsBeamStudy)
                    {
                        if (IsBeam2DStudy)
                            for (int i = 0; i < elements.Length; i++)
                            {
                                Fem.Beam2D data = (Fem.Beam2D)elements[i];
                                UpdateBeam2DPlotValues(data);
                            }
                        else
                            for (int i = 0; i < elements.Length; i++)
                            {
                                Fem.Beam data = (Fem.Beam)elements[i];
                                UpdateBeamPlotValues(data);
                            }
                    }
                    // This call comes after both nodes and beam elements have been visited, so the
                    // range it receives covers both. The integer selects a resource string, which
                    // goes to UpdateMinMaxPlot along with the legend.
                    UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484010794), ref beamScale, ref maxPlotValue);
                    // plotValue is written only after UpdateMinMaxPlot. The foreach casts each
                    // Point3D in vertices to Fem.Node, so a vertex of any other type throws here.
                    foreach (Geometry.Point3D v in vertices)
                    {
                        Fem.Node data = (Fem.Node)v;
                        data.plotValue = data.Ux;
                    }
                    // The Movements cases finish with UpdateLinearElementPlots. The Stress cases
                    // call UpdateQuadraticElementPlots instead, and the beam force and moment
                    // cases call neither.
                    UpdateLinearElementPlots(currentPlot);
                    break;

                // Uy runs the same sequence as Ux, reading Uy from each node and using its own
                // resource string.
                case plotType.Uy:
                    for (int i = 0; i < vertices.Length; i++)
                    {
                        Fem.Node data = (Fem.Node)vertices[i];
                        TrackExtremesByNode(data.Uy, i);
                    }
                    if (IsBeamStudy)
                    {
                        if (IsBeam2DStudy)
                            for (int i = 0; i < elements.Length; i++)
                            {
                                Fem.Beam2D data = (Fem.Beam2D)elements[i];
                                UpdateBeam2DPlotValues(data);
                            }
                        else
                            for (int i = 0; i < elements.Length; i++)
                            {
                                Fem.Beam data = (Fem.Beam)elements[i];
                                UpdateBeamPlotValues(data);
                            }
                    }
                    UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484010945), ref beamScale, ref maxPlotValue);

                    foreach (Geometry.Point3D v in vertices)
                    {
                        Fem.Node data = (Fem.Node)v;
                        data.plotValue = data.Uy;
                    }
                    UpdateLinearElementPlots(currentPlot);
                    break;

                // Uz follows the Ux pattern, except that in Beam2D studies no values are computed
                // for the elements.
                case plotType.Uz:
                    for (int i = 0; i < vertices.Length; i++)
                    {
                        Fem.Node data = (Fem.Node)vertices[i];
                        TrackExtremesByNode(data.Uz, i);
                    }
                    if (IsBeamStudy)
                    {
                        if (IsBeam2DStudy)
                        {
                            for (int i = 0; i < elements.Length; i++)
                            {
                                Fem.Beam2D data = (Fem.Beam2D)elements[i];
                                // Each Beam2D gets a fresh float array of SubdivisionNumber
                                // entries. C# zero-fills new arrays, so every sample plots as 0.
                                data.plotValues = new float[data.SubdivisionNumber];
                            }
                        }
                        else
                            for (int i = 0; i < elements.Length; i++)
                            {
                                Fem.Beam data = (Fem.Beam)elements[i];
                                UpdateBeamPlotValues(data);
                            }
                    }
                    UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484011004), ref beamScale, ref maxPlotValue);

                    foreach (Geometry.Point3D v in vertices)
                    {
                        Fem.Node data = (Fem.Node)v;
                        data.plotValue = data.Uz;
                    }
                    UpdateLinearElementPlots(currentPlot);
                    break;

                // U tracks the sum of squares Ux² + Uy² + Uz² rather than its square root, which
                // saves one Math.Sqrt per node.
                case plotType.U:
                    for (int i = 0; i < vertices.Length; i++)
                    {
                        Fem.Node data = (Fem.Node)vertices[i];
                        double val = data.Ux * data.Ux + data.Uy * data.Uy + data.Uz * data.Uz;
                        TrackExtremesByNode(val, i);
                    }
                    // Math.Sqrt is increasing on non-negative input, so the square roots of the
                    // smallest and largest squared sums are the smallest and largest magnitudes.
                    // Example: a node with Ux 3, Uy 4 and Uz 0 is tracked as 25 and becomes 5
                    // here.
                    beamScale = Math.Sqrt(beamScale);
                    maxPlotValue = Math.Sqrt(maxPlotValue);
                    if (IsBeamStudy)
                    {
                        if (IsBeam2DStudy)
                            for (int i = 0; i < elements.Length; i++)
                            {
                                Fem.Beam2D data = (Fem.Beam2D)elements[i];
                                UpdateBeam2DPlotValues(data);
                            }
                        else
                            for (int i = 0; i < elements.Length; i++)
                            {
                                Fem.Beam data = (Fem.Beam)elements[i];
                                UpdateBeamPlotValues(data);
                            }
                    }

                    // By this point the range has been turned from squared sums back into
                    // magnitudes by the two square roots above.
                    UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484010987), ref beamScale, ref maxPlotValue);
                    foreach (Geometry.Point3D v in vertices)
                    {
                        Fem.Node data = (Fem.Node)v;
                        // Nodes are coloured by their U property, not by the squared sum used for
                        // tracking.
                        data.plotValue = data.U;
                    }
                    UpdateLinearElementPlots(currentPlot);
                    break;

                // Rx is reached only in beam studies, because other studies returned at the top.
                // For Fem.Beam elements it tracks both end-node values and fills each element with
                // evenly spaced samples between them.
                case plotType.Rx:
                    if (IsBeamStudy)
                    {
                        if (IsBeam2DStudy)
                        {
                            for (int i = 0; i < elements.Length; i++)
                            {
                                Fem.Beam2D data = (Fem.Beam2D)elements[i];
                                data.plotValues = new float[data.SubdivisionNumber];
                            }
                        }
                        else
                        {
                            foreach (Fem.Beam element in elements)
                            {
                                // Connection[0] and Connection[1] index the element's two end
                                // nodes in vertices. These must be Fem.NodeBeam, or the cast
                                // throws.
                                var node0 = (Fem.NodeBeam)vertices[element.Connection[0]];
                                var node1 = (Fem.NodeBeam)vertices[element.Connection[1]];
                                // Only the two end values are tracked. The interpolated samples
                                // lie between them, so they cannot widen the range.
                                TrackExtremes(node0.Rx);
                                TrackExtremes(node1.Rx);

                                int stepsNumber = element.SubdivisionNumber;

                                // This is a linear step between the end values. Example: Rx 0.02
                                // at node0, 0.08 at node1 and SubdivisionNumber 4 give a step of
                                // 0.02 and samples 0.02, 0.04, 0.06, 0.08. SubdivisionNumber must
                                // be at least 2 for the last sample to land on node1.
                                double step = (node1.Rx - node0.Rx) / (stepsNumber - 1);

                                element.plotValues = new float[stepsNumber];
                                for (int i = 0; i < stepsNumber; i++)
                                {
                                    // Each sample is stored as a float, so the double result is
                                    // narrowed for plotValues.
                                    element.plotValues[i] = (float)(node0.Rx + step * i);
                                }
                            }

                            // In this Fem.Beam branch, the legend update and
                            // UpdateLinearElementPlots run once, after every element has been
                            // filled.
                            UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484010894), ref beamScale, ref maxPlotValue);
                            UpdateLinearElementPlots(currentPlot);
                        }
                    }
                    break;

                // Ry mirrors Rx, reading Ry from the two end nodes of each Fem.Beam and
                // interpolating between them.
                case plotType.Ry:
                    if (IsBeamStudy)
                    {
                        if (IsBeam2DStudy)
                        {
                            for (int i = 0; i < elements.Length; i++)
                            {
                                Fem.Beam2D data = (Fem.Beam2D)elements[i];
                                data.plotValues = new float[data.SubdivisionNumber];
                            }
                        }
                        else
                        {
                            foreach (Fem.Beam element in elements)
                            {
                                var node0 = (Fem.NodeBeam)vertices[element.Connection[0]];
                                var node1 = (Fem.NodeBeam)vertices[element.Connection[1]];
                                TrackExtremes(node0.Ry);
                                TrackExtremes(node1.Ry);

                                int stepsNumber = element.SubdivisionNumber;

                                double step = (node1.Ry - node0.Ry) / (stepsNumber - 1);

                                element.plotValues = new float[stepsNumber];
                                for (int i = 0; i < stepsNumber; i++)
                                {
                                    element.plotValues[i] = (float)(node0.Ry + step * i);
                                }
                            }

                            UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484010937), ref beamScale, ref maxPlotValue);
                            UpdateLinearElementPlots(currentPlot);
                        }
                    }
                    break;

                // Rz serves both beam kinds. element is taken from elements without a cast, and
                // only SubdivisionNumber needs the type-specific cast chosen by IsBeam2DStudy.
                case plotType.Rz:
                    if (IsBeamStudy)
                    {
                        foreach (var element in elements)
                        {
                            var node0 = (Fem.NodeBeam)vertices[element.Connection[0]];
                            var node1 = (Fem.NodeBeam)vertices[element.Connection[1]];
                            TrackExtremes(node0.Rz);
                            TrackExtremes(node1.Rz);

                            int stepsNumber;
                            if (IsBeam2DStudy) stepsNumber = ((Fem.Beam2D)element).SubdivisionNumber;
                            else stepsNumber = ((Fem.Beam)element).SubdivisionNumber;

                            // This is the same interpolation as Rx: the end values sit at i = 0
                            // and i = stepsNumber - 1, with even spacing in between.
                            double step = (node1.Rz - node0.Rz) / (stepsNumber - 1);

                            element.plotValues = new float[stepsNumber];
                            for (int i = 0; i < stepsNumber; i++)
                            {
                                element.plotValues[i] = (float)(node0.Rz + step * i);
                            }
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484010920), ref beamScale, ref maxPlotValue);
                        UpdateLinearElementPlots(currentPlot);
                    }
                    break;

                #endregion

                #region Stress

                // Stress plots have two sources. With showFaces, the per-node values are tracked
                // and written to plotValue. Otherwise, each element's own per-node values are
                // copied into its plotValues. In every Stress case, the flag passed to
                // UpdateQuadraticElementPlots equals showFaces.
                case plotType.Sx:
                    if (showFaces)
                    {
                        for (int i = 0; i < vertices.Length; i++)
                        {
                            Fem.Node node = (Fem.Node)vertices[i];
                            TrackExtremesByNode(node.Sx, i);
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484010587), ref beamScale, ref maxPlotValue);

                        foreach (Geometry.Point3D item in vertices)
                        {
                            Fem.Node node = (Fem.Node)item;
                            node.plotValue = node.Sx;
                        }

                        UpdateQuadraticElementPlots(true, currentPlot);
                    }
                    else
                    {
                        // Fem.Joint2D elements are skipped both when tracking and when filling.
                        // They keep whatever plotValues they had before and add nothing to the
                        // range.
                        for (int i = 0; i < elements.Length; i++)
                        {
                            var ele = elements[i];
                            if (ele is Fem.Joint2D) continue;

                            for (int j = 0; j < ele.NumberOfNodes; j++)
                            {
                                // Stress is indexed [local node j, column], and this case reads
                                // column 0. Across the cases, the columns map as 0 Sx, 1 Sy, 2 Sz,
                                // 3 Txy, 4 Tyz, 5 Txz, so Tyz comes before Txz.
                                TrackExtremesByElement(ele.Stress[j, 0], ele, j);
                            }
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484010621), ref beamScale, ref maxPlotValue);

                        foreach (var element in elements)
                        {
                            if (element is Fem.Joint2D) continue;
                            // plotValues holds one value per element node (NumberOfNodes). The
                            // beam cases size it to SubdivisionNumber instead.
                            element.plotValues = new float[element.NumberOfNodes];
                            for (int i = 0; i < element.NumberOfNodes; i++)
                            {
                                element.plotValues[i] = (float)element.Stress[i, 0];
                            }
                        }

                        UpdateQuadraticElementPlots(false, currentPlot);
                    }
                    break;

                // Sy reads the node Sy value, or Stress column 1 in element mode; everything else
                // matches Sx.
                case plotType.Sy:
                    if (showFaces)
                    {
                        for (int i = 0; i < vertices.Length; i++)
                        {
                            Fem.Node node = (Fem.Node)vertices[i];
                            TrackExtremesByNode(node.Sy, i);
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484010594), ref beamScale, ref maxPlotValue);

                        foreach (Geometry.Point3D item in vertices)
                        {
                            Fem.Node node = (Fem.Node)item;
                            node.plotValue = node.Sy;
                        }

                        UpdateQuadraticElementPlots(true, currentPlot);
                    }
                    else
                    {
                        for (int i = 0; i < elements.Length; i++)
                        {
                            var ele = elements[i];
                            if (ele is Fem.Joint2D) continue;

                            for (int j = 0; j < ele.NumberOfNodes; j++)
                            {
                                TrackExtremesByElement(ele.Stress[j, 1], ele, j);
                            }
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484010500), ref beamScale, ref maxPlotValue);

                        foreach (var element in elements)
                        {
                            if (element is Fem.Joint2D) continue;
                            element.plotValues = new float[element.NumberOfNodes];
                            for (int i = 0; i < element.NumberOfNodes; i++)
                            {
                                element.plotValues[i] = (float)element.Stress[i, 1];
                            }
                        }

                        UpdateQuadraticElementPlots(false, currentPlot);
                    }
                    break;

                // Sz reads the node Sz value, or Stress column 2 in element mode.
                case plotType.Sz:
                    if (showFaces)
                    {
                        for (int i = 0; i < vertices.Length; i++)
                        {
                            Fem.Node node = (Fem.Node)vertices[i];
                            TrackExtremesByNode(node.Sz, i);
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484010549), ref beamScale, ref maxPlotValue);

                        foreach (Geometry.Point3D item in vertices)
                        {
                            Fem.Node node = (Fem.Node)item;
                            node.plotValue = node.Sz;
                        }

                        UpdateQuadraticElementPlots(true, currentPlot);
                    }
                    else
                    {
                        for (int i = 0; i < elements.Length; i++)
                        {
                            var ele = elements[i];
                            if (ele is Fem.Joint2D) continue;

                            for (int j = 0; j < ele.NumberOfNodes; j++)
                            {
                                TrackExtremesByElement(ele.Stress[j, 2], ele, j);
                            }
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484010543), ref beamScale, ref maxPlotValue);

                        foreach (var element in elements)
                        {
                            if (element is Fem.Joint2D) continue;
                            element.plotValues = new float[element.NumberOfNodes];
                            for (int i = 0; i < element.NumberOfNodes; i++)
                            {
                                element.plotValues[i] = (float)element.Stress[i, 2];
                            }
                        }

                        UpdateQuadraticElementPlots(false, currentPlot);
                    }
                    break;

                // Txy reads the node Txy value, or Stress column 3 in element mode.
                case plotType.Txy:
                    if (showFaces)
                    {
                        for (int i = 0; i < vertices.Length; i++)
                        {
                            Fem.Node node = (Fem.Node)vertices[i];
                            TrackExtremesByNode(node.Txy, i);
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484010716), ref beamScale, ref maxPlotValue);

                        foreach (Geometry.Point3D item in vertices)
                        {
                            Fem.Node node = (Fem.Node)item;
                            node.plotValue = node.Txy;
                        }

                        UpdateQuadraticElementPlots(true, currentPlot);
                    }
                    else
                    {
                        for (int i = 0; i < elements.Length; i++)
                        {
                            var ele = elements[i];
                            if (ele is Fem.Joint2D) continue;

                            for (int j = 0; j < ele.NumberOfNodes; j++)
                            {
                                double value = ele.Stress[j, 3];
                                TrackExtremesByElement(value, ele, j);
                            }
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484010742), ref beamScale, ref maxPlotValue);

                        foreach (var element in elements)
                        {
                            if (element is Fem.Joint2D) continue;
                            element.plotValues = new float[element.NumberOfNodes];
                            for (int i = 0; i < element.NumberOfNodes; i++)
                            {
                                element.plotValues[i] = (float)element.Stress[i, 3];
                            }
                        }

                        UpdateQuadraticElementPlots(false, currentPlot);
                    }
                    break;

                // Tyz reads the node Tyz value, or Stress column 4 in element mode.
                case plotType.Tyz:
                    if (showFaces)
                    {
                        for (int i = 0; i < vertices.Length; i++)
                        {
                            Fem.Node node = (Fem.Node)vertices[i];
                            TrackExtremesByNode(node.Tyz, i);
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484010727), ref beamScale, ref maxPlotValue);

                        foreach (Geometry.Point3D item in vertices)
                        {
                            Fem.Node node = (Fem.Node)item;
                            node.plotValue = node.Tyz;
                        }

                        UpdateQuadraticElementPlots(true, currentPlot);
                    }
                    else
                    {
                        for (int i = 0; i < elements.Length; i++)
                        {
                            var ele = elements[i];
                            if (ele is Fem.Joint2D) continue;

                            for (int j = 0; j < ele.NumberOfNodes; j++)
                            {
                                TrackExtremesByElement(ele.Stress[j, 4], ele, j);
                            }
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484010649), ref beamScale, ref maxPlotValue);

                        foreach (var element in elements)
                        {
                            if (element is Fem.Joint2D) continue;
                            element.plotValues = new float[element.NumberOfNodes];
                            for (int i = 0; i < element.NumberOfNodes; i++)
                            {
                                element.plotValues[i] = (float)element.Stress[i, 4];
                            }
                        }

                        UpdateQuadraticElementPlots(false, currentPlot);
                    }
                    break;

                // Txz reads the node Txz value, or Stress column 5 in element mode, the last
                // column used here.
                case plotType.Txz:
                    if (showFaces)
                    {
                        for (int i = 0; i < vertices.Length; i++)
                        {
                            Fem.Node node = (Fem.Node)vertices[i];
                            TrackExtremesByNode(node.Txz, i);
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484010638), ref beamScale, ref maxPlotValue);

                        foreach (Geometry.Point3D item in vertices)
                        {
                            Fem.Node node = (Fem.Node)item;
                            node.plotValue = node.Txz;
                        }

                        UpdateQuadraticElementPlots(true, currentPlot);
                    }
                    else
                    {
                        for (int i = 0; i < elements.Length; i++)
                        {
                            var ele = elements[i];
                            if (ele is Fem.Joint2D) continue;

                            for (int j = 0; j < ele.NumberOfNodes; j++)
                            {
                                TrackExtremesByElement(ele.Stress[j, 5], ele, j);
                            }
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484010656), ref beamScale, ref maxPlotValue);

                        foreach (var element in elements)
                        {
                            if (element is Fem.Joint2D) continue;
                            element.plotValues = new float[element.NumberOfNodes];
                            for (int i = 0; i < element.NumberOfNodes; i++)
                            {
                                element.plotValues[i] = (float)element.Stress[i, 5];
                            }
                        }

                        UpdateQuadraticElementPlots(false, currentPlot);
                    }
                    break;

                // P1, P2 and P3 read node P1 to P3 when showFaces is set, and Principals columns
                // 0, 1 and 2 otherwise. Tracking and filling follow the same order as the Stress
                // cases above.
                case plotType.P1:
                    if (showFaces)
                    {
                        for (int i = 0; i < vertices.Length; i++)
                        {
                            Fem.Node node = (Fem.Node)vertices[i];
                            TrackExtremesByNode(node.P1, i);
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484011345), ref beamScale, ref maxPlotValue);

                        foreach (Geometry.Point3D item in vertices)
                        {
                            Fem.Node node = (Fem.Node)item;
                            node.plotValue = node.P1;
                        }

                        UpdateQuadraticElementPlots(true, currentPlot);
                    }
                    else
                    {
                        for (int i = 0; i < elements.Length; i++)
                        {
                            var ele = elements[i];
                            if (ele is Fem.Joint2D) continue;

                            for (int j = 0; j < ele.NumberOfNodes; j++)
                            {
                                TrackExtremesByElement(ele.Principals[j, 0], ele, j);
                            }
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484011387), ref beamScale, ref maxPlotValue);

                        foreach (var element in elements)
                        {
                            if (element is Fem.Joint2D) continue;
                            element.plotValues = new float[element.NumberOfNodes];
                            for (int i = 0; i < element.NumberOfNodes; i++)
                            {
                                element.plotValues[i] = (float)element.Principals[i, 0];
                            }
                        }

                        UpdateQuadraticElementPlots(false, currentPlot);
                    }
                    break;

                // P2 reads the node P2 value, or Principals column 1 in element mode.
                case plotType.P2:
                    if (showFaces)
                    {
                        for (int i = 0; i < vertices.Length; i++)
                        {
                            Fem.Node node = (Fem.Node)vertices[i];
                            TrackExtremesByNode(node.P2, i);
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484011288), ref beamScale, ref maxPlotValue);

                        foreach (Geometry.Point3D item in vertices)
                        {
                            Fem.Node node = (Fem.Node)item;
                            node.plotValue = node.P2;
                        }

                        UpdateQuadraticElementPlots(true, currentPlot);
                    }
                    else
                    {
                        for (int i = 0; i < elements.Length; i++)
                        {
                            var ele = elements[i];
                            if (ele is Fem.Joint2D) continue;

                            for (int j = 0; j < ele.NumberOfNodes; j++)
                            {
                                TrackExtremesByElement(ele.Principals[j, 1], ele, j);
                            }
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484011305), ref beamScale, ref maxPlotValue);

                        foreach (var element in elements)
                        {
                            if (element is Fem.Joint2D) continue;
                            element.plotValues = new float[element.NumberOfNodes];
                            for (int i = 0; i < element.NumberOfNodes; i++)
                            {
                                element.plotValues[i] = (float)element.Principals[i, 1];
                            }
                        }

                        UpdateQuadraticElementPlots(false, currentPlot);
                    }
                    break;

                // P3 reads the node P3 value, or Principals column 2 in element mode.
                case plotType.P3:
                    if (showFaces)
                    {
                        for (int i = 0; i < vertices.Length; i++)
                        {
                            Fem.Node node = (Fem.Node)vertices[i];
                            TrackExtremesByNode(node.P3, i);
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484011509), ref beamScale, ref maxPlotValue);

                        foreach (Geometry.Point3D item in vertices)
                        {
                            Fem.Node node = (Fem.Node)item;
                            node.plotValue = node.P3;
                        }

                        UpdateQuadraticElementPlots(true, currentPlot);
                    }
                    else
                    {
                        for (int i = 0; i < elements.Length; i++)
                        {
                            var ele = elements[i];
                            if (ele is Fem.Joint2D) continue;

                            for (int j = 0; j < ele.NumberOfNodes; j++)
                            {
                                TrackExtremesByElement(ele.Principals[j, 2], ele, j);
                            }
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484011423), ref beamScale, ref maxPlotValue);

                        foreach (var element in elements)
                        {
                            if (element is Fem.Joint2D) continue;
                            element.plotValues = new float[element.NumberOfNodes];
                            for (int i = 0; i < element.NumberOfNodes; i++)
                            {
                                element.plotValues[i] = (float)element.Principals[i, 2];
                            }
                        }

                        UpdateQuadraticElementPlots(false, currentPlot);
                    }
                    break;

                // Element-mode VonMises comes from a one-dimensional array indexed by local node,
                // not from a column of Stress.
                case plotType.VonMises:
                    if (showFaces)
                    {
                        for (int i = 0; i < vertices.Length; i++)
                        {
                            Fem.Node node = (Fem.Node)vertices[i];
                            TrackExtremesByNode(node.VonMises, i);
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484011452), ref beamScale, ref maxPlotValue);

                        foreach (Geometry.Point3D item in vertices)
                        {
                            Fem.Node node = (Fem.Node)item;
                            node.plotValue = node.VonMises;
                        }

                        UpdateQuadraticElementPlots(true, currentPlot);
                    }
                    else
                    {
                        for (int i = 0; i < elements.Length; i++)
                        {
                            var ele = elements[i];
                            if (ele is Fem.Joint2D) continue;

                            for (int j = 0; j < ele.NumberOfNodes; j++)
                            {
                                TrackExtremesByElement(ele.VonMises[j], ele, j);
                            }
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484011089), ref beamScale, ref maxPlotValue);

                        foreach (var element in elements)
                        {
                            if (element is Fem.Joint2D) continue;
                            element.plotValues = new float[element.NumberOfNodes];
                            for (int i = 0; i < element.NumberOfNodes; i++)
                            {
                                element.plotValues[i] = (float)element.VonMises[i];
                            }
                        }

                        UpdateQuadraticElementPlots(false, currentPlot);
                    }
                    break;

                // In face mode, Tresca reads each node's stored Tresca value. In element mode, it
                // is computed from Principals below, so the two modes take their numbers from
                // different places.
                case plotType.Tresca:
                    if (showFaces)
                    {
                        for (int i = 0; i < vertices.Length; i++)
                        {
                            double value = ((Fem.Node)vertices[i]).Tresca;
                            TrackExtremesByNode(value, i);
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484011073), ref beamScale, ref maxPlotValue);

                        foreach (Geometry.Point3D item in vertices)
                        {
                            Fem.Node node = (Fem.Node)item;
                            node.plotValue = node.Tresca;
                        }

                        UpdateQuadraticElementPlots(true, currentPlot);
                    }
                    else
                    {
                        for (int i = 0; i < elements.Length; i++)
                        {
                            var ele = elements[i];
                            if (ele is Fem.Joint2D) continue;

                            for (int j = 0; j < ele.NumberOfNodes; j++)
                            {
                                // Tresca is computed here as P1 minus P3. Example: principals 120,
                                // 40, -30 give 150. The sign follows the column order stored in
                                // Principals.
                                double value = ele.Principals[j, 0] - ele.Principals[j, 2];
                                TrackExtremesByElement(value, ele, j);
                            }
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484011129), ref beamScale, ref maxPlotValue);

                        foreach (var element in elements)
                        {
                            if (element is Fem.Joint2D) continue;
                            element.plotValues = new float[element.NumberOfNodes];
                            for (int i = 0; i < element.NumberOfNodes; i++)
                            {
                                // This is the same P1 minus P3 difference as in the tracking loop,
                                // recomputed so the plotted values match the tracked range.
                                double value = element.Principals[i, 0] - element.Principals[i, 2];
                                element.plotValues[i] = (float)value;
                            }
                        }

                        UpdateQuadraticElementPlots(false, currentPlot);
                    }
                    break;

                // The force and moment cases sample each beam along its length instead of reading
                // node results. They write element plotValues and call UpdateMinMaxPlot, but
                // neither element-plot update. Elements that are neither Fem.Beam nor Fem.Beam2D
                // are passed over.
                case plotType.AxialForce:
                    {
                        List<double[]> moments = new List<double[]>();

                        for (int i = 0; i < elements.Length; i++)
                        {
                            var ele = elements[i];

                            if (ele is Fem.Beam)
                            {
                                // Beam
                                Fem.Beam element = (Fem.Beam)ele;
                                int stepsnumber = element.SubdivisionNumber;

                                double[] forces = new double[stepsnumber];
                                // CalculatePs builds the array p from vertices and returns the
                                // element length through its out parameter. Both are computed once
                                // per element and reused for every sample.
                                double[] p = element.CalculatePs(vertices, out double length);
                                double l = length;
                                // The length squared and cubed are worked out once here and passed
                                // to every CalcAxialForce call, rather than recomputed for each
                                // sample.
                                double l2 = l * l;
                                double l3 = l2 * length;
                                Fem.MaterialBeam material = (Fem.MaterialBeam)element.Material;
                                // Sample positions run from 0 to length in SubdivisionNumber equal
                                // steps. Example: a length of 3 with SubdivisionNumber 4 gives a
                                // step of 1 and positions 0, 1, 2, 3.
                                double step = length / (stepsnumber - 1);
                                element.plotValues = new float[forces.Length];
                                for (int j = 0; j < stepsnumber; j++)
                                {
                                    // Each sampled force is both stored and tracked, so any
                                    // sample, not only the ends, can set the range.
                                    double axialForce = element.CalcAxialForce(p, step * j, length, l2, l3, material.SectionArea);
                                    forces[j] = axialForce;
                                    element.plotValues[j] = (float)forces[j];
                                    TrackExtremes(axialForce);
                                }
                                moments.Add(forces);
                            }
                            else if (ele is Fem.Beam2D)
                            {
                                //Beam2D
                                Fem.Beam2D element = (Fem.Beam2D)ele;
                                int stepsnumber = element.SubdivisionNumber;

                                double[] forces = new double[stepsnumber];
                                // Beam2D takes its length as the distance between its two
                                // connected vertices. Its CalcAxialForce takes the vertices and
                                // the position along the element.
                                double step = vertices[element.Connection[0]].DistanceTo(vertices[element.Connection[1]]) / (stepsnumber - 1);
                                element.plotValues = new float[forces.Length];
                                for (int j = 0; j < stepsnumber; j++)
                                {
                                    double axialForce = element.CalcAxialForce(vertices, step * j);
                                    forces[j] = axialForce;
                                    element.plotValues[j] = (float)forces[j];
                                    TrackExtremes(forces[j]);
                                }
                                moments.Add(forces);
                            }
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484011116), ref beamScale, ref maxPlotValue);
                    }
                    break;

                // ShearForceV takes element 0 of the array returned by CalcShearForceVW for each
                // Fem.Beam; ShearForceW below takes element 1.
                case plotType.ShearForceV:
                    {
                        List<double[]> moments = new List<double[]>();

                        for (int i = 0; i < elements.Length; i++)
                        {
                            var ele = elements[i];
                            if (ele is Fem.Beam)
                            {
                                // Beam
                                Fem.Beam element = (Fem.Beam)ele;
                                int stepsnumber = element.SubdivisionNumber;

                                double[] forces = new double[stepsnumber];
                                double[] p = element.CalculatePs(vertices, out double length);
                                double l = length;
                                double l2 = l * l;
                                double l3 = l2 * length;
                                Fem.MaterialBeam material = (Fem.MaterialBeam)element.Material;
                                // qy and qz are Material.Young times material.Iv and material.Iw.
                                // Material is cast to Fem.MaterialBeam to reach those two, so a
                                // beam with any other material type throws here.
                                double qy = element.Material.Young * material.Iv;
                                double qz = element.Material.Young * material.Iw;
                                double step = length / (stepsnumber - 1);
                                element.plotValues = new float[forces.Length];
                                for (int j = 0; j < stepsnumber; j++)
                                {
                                    double[] totalForce = element.CalcShearForceVW(p, step * j, length, l2, l3, qy, qz);
                                    forces[j] = totalForce[0];
                                    element.plotValues[j] = (float)forces[j];
                                    TrackExtremes(totalForce[0]);
                                }
                                moments.Add(forces);
                            }
                            else if (ele is Fem.Beam2D)
                            {
                                //Beam2D
                                Fem.Beam2D element = (Fem.Beam2D)ele;
                                int stepsnumber = element.SubdivisionNumber;

                                double[] moment = new double[stepsnumber];
                                double step = vertices[element.Connection[0]].DistanceTo(vertices[element.Connection[1]]) / (stepsnumber - 1);
                                element.plotValues = new float[moment.Length];
                                for (int j = 0; j < stepsnumber; j++)
                                {
                                    // Beam2D uses its own CalcShearForce with the vertices and the
                                    // position, which yields one value per sample.
                                    double shearForce = element.CalcShearForce(vertices, step * j);
                                    moment[j] = shearForce;
                                    element.plotValues[j] = (float)shearForce;
                                    TrackExtremes(moment[j]);
                                }
                                moments.Add(moment);
                            }
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484011038), ref beamScale, ref maxPlotValue);
                    }
                    break;

                // ShearForceW has no Beam2D branch. Beam2D studies already returned for this plot
                // at the top, so only Fem.Beam elements contribute.
                case plotType.ShearForceW:
                    {
                        List<double[]> moments = new List<double[]>();

                        for (int i = 0; i < elements.Length; i++)
                        {
                            var ele = elements[i];
                            if (ele is Fem.Beam)
                            {
                                // Beam
                                Fem.Beam element = (Fem.Beam)ele;
                                int stepsnumber = element.SubdivisionNumber;

                                double[] forces = new double[stepsnumber];
                                double[] p = element.CalculatePs(vertices, out double length);
                                double l = length;
                                double l2 = l * l;
                                double l3 = l2 * length;
                                Fem.MaterialBeam material = (Fem.MaterialBeam)element.Material;
                                double qy = element.Material.Young * material.Iv;
                                double qz = element.Material.Young * material.Iw;
                                double step = length / (stepsnumber - 1);
                                element.plotValues = new float[forces.Length];
                                for (int j = 0; j < stepsnumber; j++)
                                {
                                    double[] totalForce = element.CalcShearForceVW(p, step * j, length, l2, l3, qy, qz);
                                    forces[j] = totalForce[1];
                                    element.plotValues[j] = (float)forces[j];
                                    TrackExtremes(totalForce[1]);
                                }
                                moments.Add(forces);
                            }
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484011018), ref beamScale, ref maxPlotValue);
                    }
                    break;

                // TorsionMoment is a single value per element. Every sample gets the same number,
                // and it is tracked once per element.
                case plotType.TorsionMoment:
                    {
                        for (int i = 0; i < elements.Length; i++)
                        {
                            var ele = elements[i];
                            if (ele is Fem.Beam)
                            {
                                Fem.Beam element = (Fem.Beam)ele;

                                element.plotValues = new float[element.SubdivisionNumber];
                                for (int j = 0; j < element.SubdivisionNumber; j++)
                                {
                                    element.plotValues[j] = (float)element.TorsionMoment;
                                }
                                TrackExtremes(element.TorsionMoment);
                            }
                        }
                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484011046), ref beamScale, ref maxPlotValue);
                    }
                    break;

                // TwistAngle interpolates linearly between TwistAngle[0] and TwistAngle[1], like
                // the Rx case, and tracks only the two ends. Example: 0 and 0.3 with 4 samples
                // give 0, 0.1, 0.2, 0.3.
                case plotType.TwistAngle:
                    {
                        for (int i = 0; i < elements.Length; i++)
                        {
                            var ele = elements[i];
                            if (ele is Fem.Beam)
                            {
                                Fem.Beam element = (Fem.Beam)ele;

                                int stepsnumber = element.SubdivisionNumber;
                                element.plotValues = new float[stepsnumber];

                                double angle0 = element.TwistAngle[0];
                                double angle1 = element.TwistAngle[1];

                                TrackExtremes(angle0);
                                TrackExtremes(angle1);

                                double step = (angle1 - angle0) / (stepsnumber - 1);

                                for (int k = 0; k < stepsnumber; k++)
                                {
                                    element.plotValues[k] = (float)(angle0 + step * k);
                                }
                            }
                        }
                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484011229), ref beamScale, ref maxPlotValue);
                    }
                    break;

                // BeamBendingMomentV takes element 1 of the CalcBendingMomentVW result, and
                // BeamBendingMomentW takes element 0. This is the opposite order from the shear
                // cases, where V takes 0 and W takes 1.
                case plotType.BeamBendingMomentV:
                    {
                        List<double[]> moments = new List<double[]>();

                        for (int i = 0; i < elements.Length; i++)
                        {
                            var ele = elements[i];
                            if (ele is Fem.Beam)
                            {
                                // Beam
                                Fem.Beam element = (Fem.Beam)ele;
                                int stepsnumber = element.SubdivisionNumber;

                                double[] moment = new double[stepsnumber];
                                double[] p = element.CalculatePs(vertices, out double length);
                                double l = length;
                                double l2 = l * l;
                                double l3 = l2 * length;
                                Fem.MaterialBeam material = (Fem.MaterialBeam)element.Material;
                                double qy = element.Material.Young * material.Iv;
                                double qz = element.Material.Young * material.Iw;
                                double step = length / (stepsnumber - 1);
                                element.plotValues = new float[moment.Length];
                                for (int j = 0; j < stepsnumber; j++)
                                {
                                    double[] bendingMoment = element.CalcBendingMomentVW(p, step * j, length, l2, l3, qy, qz);
                                    moment[j] = bendingMoment[1];
                                    element.plotValues[j] = (float)moment[j];
                                    TrackExtremes(moment[j]);
                                }
                                moments.Add(moment);
                            }
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484011215), ref beamScale, ref maxPlotValue);
                    }
                    break;

                // BeamBendingMomentW also covers Beam2D, through CalcBendingMoment, which returns
                // one value per sample.
                case plotType.BeamBendingMomentW:
                    {
                        List<double[]> moments = new List<double[]>();

                        for (int i = 0; i < elements.Length; i++)
                        {
                            var ele = elements[i];
                            if (ele is Fem.Beam)
                            {
                                // Beam
                                Fem.Beam element = (Fem.Beam)ele;
                                int stepsnumber = element.SubdivisionNumber;

                                double[] moment = new double[stepsnumber];
                                double[] p = element.CalculatePs(vertices, out double length);
                                double l = length;
                                double l2 = l * l;
                                double l3 = l2 * length;
                                Fem.MaterialBeam material = (Fem.MaterialBeam)element.Material;
                                double qy = element.Material.Young * material.Iv;
                                double qz = element.Material.Young * material.Iw;
                                double step = length / (stepsnumber - 1);
                                element.plotValues = new float[moment.Length];
                                for (int j = 0; j < stepsnumber; j++)
                                {
                                    double[] bendingMoment = element.CalcBendingMomentVW(p, step * j, length, l2, l3, qy, qz);
                                    moment[j] = bendingMoment[0];
                                    element.plotValues[j] = (float)moment[j];
                                    TrackExtremes(moment[j]);
                                }
                                moments.Add(moment);
                            }
                            else if (ele is Fem.Beam2D)
                            {
                                //Beam2D
                                Fem.Beam2D element = (Fem.Beam2D)ele;
                                int stepsnumber = element.SubdivisionNumber;

                                double[] moment = new double[stepsnumber];
                                double step = vertices[element.Connection[0]].DistanceTo(vertices[element.Connection[1]]) / (stepsnumber - 1);
                                element.plotValues = new float[moment.Length];
                                for (int j = 0; j < stepsnumber; j++)
                                {
                                    double bendingMoment = element.CalcBendingMoment(vertices, step * j);
                                    moment[j] = bendingMoment;
                                    element.plotValues[j] = (float)bendingMoment;
                                    TrackExtremes(moment[j]);
                                }
                                moments.Add(moment);
                            }
                        }

                        UpdateMinMaxPlot(legend, ResourceStrings.GetString(1484011236), ref beamScale, ref maxPlotValue);
                    }
                    break;

                    #endregion
            }

            // A new colour texture is built whenever edges are shown or a plot is active. With no
            // plot and no edges, the old texture is left as it is.
            if (showEdges || currentPlot != plotType.None)
            {
                // The legend's colour table is copied to an array and converted with
                // ConvertColorTable before being uploaded as a 1D texture.
                var colors = legend.ColorTable.ToArray().ConvertColorTable();
                // The previous texture is disposed before being replaced, so its render-context
                // resource is released rather than just dropped.
                if (elementTexture != null)
                    elementTexture.Dispose();

                // Linear filtering blends neighbouring colours when edges are shown; Nearest keeps
                // hard steps between colour bands otherwise. Mipmaps are not generated, and the
                // colours are passed as non-BGRA.
                textureFilteringFunctionType filtering =
                    showEdges ? textureFilteringFunctionType.Linear : textureFilteringFunctionType.Nearest;
                elementTexture = viewportLayout.renderContext.CreateTexture1D(colors,
                    filteringMin: filtering,
                    filteringMag: filtering, generateMipmap: false, bgra: false);
            }

            // One CompileParams, carrying the render context, MaxPatternRepetitions and the
            // legend, is shared by the section meshes and the final Compile.
            CompileParams args = new CompileParams(viewportLayout.renderContext, viewportLayout.MaxPatternRepetitions, legend);

            // With ByElement clipping, the section-mesh path below is never taken.
            bool neverConvertBlocksToMesh = ClippingMethod == clippingMethodType.ByElement;

            // Regen(0) is called only when ByElement clipping coincides with a pending
            // RegenAndCompile. ByElement with any other RegenMode falls to the else branch, fails
            // the clipping test there, and only updates the bounding box.
            if (neverConvertBlocksToMesh && RegenMode == regenType.RegenAndCompile)
            {
                Regen(0);
            }
            else
            {
                if (ClippingPlane != null && !neverConvertBlocksToMesh)
                {
                    // The legend is passed only when a plot is active and PostProcessingRequested
                    // is set; otherwise null is passed.
                    ComputeSectionPlot((currentPlot == plotType.None || !PostProcessingRequested) ? null : legend);

                    // The section meshes are compiled here, with the same args, before the
                    // entity's own Compile below.
                    foreach (Mesh m in sectionMeshes)
                        m.Compile(args);
                }
                else
                {
                    // With no clipping plane, the bounding box is refreshed instead, called with
                    // null.
                    UpdateBoundingBox(null);
                }
            }
            // Compile runs on every path that gets this far, after Regen, the section compile or
            // the bounding box update.
            Compile(args);

            // RegenMode is cleared last, so a later check sees no pending regeneration. An early
            // return at the top leaves it unchanged.
            RegenMode = regenType.NotNeeded;
        }
    }
}
