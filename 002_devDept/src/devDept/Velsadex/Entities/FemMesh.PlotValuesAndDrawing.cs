/*
 * Computes plot values for a finite-element mesh and turns them into compiled and drawn graphics.
 * Beam elements get a float array of displacement values sampled along their length. Shell and
 * solid faces get one centroid value each, taken from displacements or from averaged stress
 * results, optionally smoothed through node averages. Beam samples widen shared running minimum
 * and maximum fields that the legend-colored draws use as their color range. Compile uses the
 * current plot type, the post-processing flag and the clipping plane to decide which draw
 * callbacks fill which graphics buffers. The Draw methods later render those buffers, swapping
 * materials, textures, shaders and the viewport clipping plane around each draw and restoring them
 * afterwards.
 */
using System;
using System.Drawing;
using devDept.Velsadex.Fem;
using devDept.Velsadex.Translators;
using devDept.Geometry;
using devDept.Graphics;
using OpenGL;
using System.Linq;

namespace devDept.Velsadex.Entities
{
    /// <summary>
    /// Represent a FEM mesh
    /// </summary>
    public partial class FemMesh : Entity, IFace
    {
        /// <summary>
        /// Samples a 3D beam at SubdivisionNumber evenly spaced points from its first node to its
        /// second and stores one displacement value per sample in beam.plotValues, chosen by
        /// currentPlot. Each local displacement triple from CalcDisplacementsAlongTheBeam is mapped
        /// into global space through the beam axis, yBeamUnit and their cross product, so the Ux,
        /// Uy and Uz choices report global components, not local ones.
        /// </summary>
        private void UpdateBeamPlotValues(Beam beam)
        {
            Vector3D dir;
            Vector3D transvDir;
            double subDivisions;
            int i;
            Point3D p1;
            double value;
            Point3D result;
            double tmp;

            // Connection[0] and Connection[1] are the beam's two end nodes; the sampling runs from
            // the first toward the second.
            var node1 = (Node)this.Nodes[beam.Connection[0]];
            var node2 = (Node)this.Nodes[beam.Connection[1]];

            // Axis vector from the first node to the second; its length is read before normalizing
            // so the spacing is in model units.
            dir = new Vector3D(node1, node2);

            double length = dir.Length;

            int nSegments = beam.SubdivisionNumber;

            // Spacing puts the first sample on node1 and the last on node2: a length of 10 with 5
            // samples gives 2.5, so samples fall at 0, 2.5, 5, 7.5 and 10.
            subDivisions = length / (nSegments - 1);
            dir.Normalize();

            // Third local axis, perpendicular to both the beam axis and yBeamUnit; the three
            // together form the frame the local displacements are expressed in.
            transvDir = Vector3D.Cross(dir, beam.yBeamUnit);
            transvDir.Normalize();

            // A fresh array on each call, sized to the sample count, so a changed
            // SubdivisionNumber takes effect on the next update.
            beam.plotValues = new float[nSegments];

            for (i = 0; i < nSegments; i++)
            {
                tmp = subDivisions * i;
                // Undeformed position of the sample, tmp model units along the axis from node1.
                p1 = node1 + (tmp * dir);

                var u = beam.CalcDisplacementsAlongTheBeam(this.Nodes, tmp);
                // u[0] moves along the beam axis, u[1] along yBeamUnit and u[2] along the
                // transverse axis; adding all three to p1 gives the displaced point in global
                // coordinates.
                result = p1 + (dir * u[0]) + (beam.yBeamUnit * u[1]) + (transvDir * u[2]);

                // The global component difference is used for Ux, Uy and Uz; every other plot
                // type, rotations included, falls through to the displacement magnitude.
                if (currentPlot == plotType.Ux)
                    value = result.X - p1.X;
                else if (currentPlot == plotType.Uy)
                    value = result.Y - p1.Y;
                else if (currentPlot == plotType.Uz)
                    value = result.Z - p1.Z;
                else
                    value = Point3D.Distance(result, p1);

                // Stored as float for the draw code, while the extremes below are tracked at full
                // double precision.
                beam.plotValues[i] = (float)value;

                // Widens the shared minimum (beamScale) and maximum (maxPlotValue) that the
                // legend-colored draws later use as their color range.
                TrackExtremes(value);
            }
        }

        /// <summary>
        /// Same sampling as UpdateBeamPlotValues, but for a planar beam. The axis, the in-plane
        /// perpendicular direction and the length come from
        /// calculateGeometryAndPartialDisplacementVector rather than being computed here, and only
        /// two local displacement components are applied.
        /// </summary>
        private void UpdateBeam2DPlotValues(Beam2D beam)
        {
            int i;
            Point3D p1;
            double value;
            Point3D result;
            double tmp;

            Node node1 = (Node)this.Nodes[beam.Connection[0]];

            // The third out value is not read here; only the axis, the perpendicular direction and
            // the length drive the sampling.
            beam.calculateGeometryAndPartialDisplacementVector(Nodes, out var dir, out var yDir, out var dummy, out double length);

            int nSegments = beam.SubdivisionNumber;

            // Same end-to-end spacing as the 3D case: a length of 6 with 4 samples gives 2, so
            // samples fall at 0, 2, 4 and 6 from node1.
            double subDivisions = length / (nSegments - 1);

            beam.plotValues = new float[nSegments];

            for (i = 0; i < nSegments; i++)
            {
                tmp = subDivisions * i;
                p1 = node1 + (tmp * dir);

                var u = beam.CalcDisplacementsAlongTheBeam(this.Nodes, tmp);
                // Only the axial (u[0]) and in-plane transverse (u[1]) displacements are applied,
                // so the displaced point stays in the beam's plane.
                result = p1 + (dir * u[0]) + (yDir * u[1]);

                // There is no Uz branch here, so Uz and all other plot types take the displacement
                // magnitude.
                if (currentPlot == plotType.Ux)
                    value = result.X - p1.X;
                else if (currentPlot == plotType.Uy)
                    value = result.Y - p1.Y;
                else
                    value = Point3D.Distance(result, p1);

                beam.plotValues[i] = (float)value;

                TrackExtremes(value);
            }
        }

        /// <summary>
        /// Updates face-centroid displacement values for every element except Joint2D and the
        /// Hexa8, Tetra4, Penta6, Tria3 and Quad4 types, which are skipped.
        /// </summary>
        private void UpdateLinearElementPlots(plotType pt)
        {
            foreach (var element in elements)
            {
                if (element is Fem.Joint2D)
                    continue;

                if (element is Hexa8 || element is Tetra4 || element is Penta6 || element is Tria3 || element is Quad4)
                    continue;
                           
                UpdateFaceCentroidPlots(element, pt);				
            }

        }

        /// <summary>
        /// Computes stress-based centroid values only for the five quadratic element types listed;
        /// all other elements are left unchanged.
        /// </summary>
        private void UpdateQuadraticElementPlots(bool enableSmoothing, plotType pt)
        {
            foreach (var element in elements)
            {
                if (!(element is Quad8 || element is Tria6 || element is Hexa20 || element is Penta15 || element is Tetra10))
                    continue;
                
                UpdateStressFacePlots(element, enableSmoothing, pt);		
            }
        }


        /// <summary>
        /// Copies one displacement quantity into the centroid plot value of each visible face.
        /// Hidden faces keep their previous values. For plot types other than Ux, Uy, Uz and U, the
        /// centroid unknowns are refreshed but plotValue is left as it was.
        /// </summary>
        private void UpdateFaceCentroidPlots(Element element, plotType pt)
        {
            for (byte i = 0; i < element.Faces.Length; ++i)
            {
                var face = element.Faces[i];

                if (element.Faces[i].visible)
                {				
                    // Refreshes the centroid's unknowns from the node results first, so the copy
                    // below reads values for the current solution.
                    face.UpdateCentroidUnknowns(Nodes, element.Connection);

                    switch (pt)
                    {
                        case plotType.Ux:
                            face.centroid.plotValue = element.Faces[i].centroid.Ux;
                            break;

                        case plotType.Uy:
                            face.centroid.plotValue = element.Faces[i].centroid.Uy;
                            break;

                        case plotType.Uz:
                            face.centroid.plotValue = element.Faces[i].centroid.Uz;
                            break;

                        case plotType.U:
                            face.centroid.plotValue = element.Faces[i].centroid.U;
                            break;
                    }
                }	
            }
        }

        /// <summary>
        /// Sends each visible face to the setter for the requested stress quantity, with a
        /// component index of 0 to 5 for Sx, Sy, Sz, Txy, Tyz and Txz, or 0 to 2 for P1 to P3. Plot
        /// types that are not stress quantities skip the face and leave its centroid value
        /// unchanged.
        /// </summary>
        private void UpdateStressFacePlots(Element element, bool enableSmoothing, plotType pt)
        {
            for (byte i = 0; i < element.Faces.Length; ++i)
            {
                var face = element.Faces[i];

                if (!face.visible)
                    continue;

                switch (pt)
                {
                    case plotType.Sx:
                        SetStressCentroidValue(i, 0, element, face, enableSmoothing);
                        break;

                    case plotType.Sy:
                        SetStressCentroidValue(i, 1, element, face, enableSmoothing);
                        break;

                    case plotType.Sz:
                        SetStressCentroidValue(i, 2, element, face, enableSmoothing);
                        break;

                    case plotType.Txy:
                        SetStressCentroidValue(i, 3, element, face, enableSmoothing);
                        break;

                    case plotType.Tyz:
                        SetStressCentroidValue(i, 4, element, face, enableSmoothing);
                        break;

                    case plotType.Txz:
                        SetStressCentroidValue(i, 5, element, face, enableSmoothing);
                        break;

                    case plotType.P1:
                        SetPrincipalCentroidValue(i, 0, element, face, enableSmoothing);
                        break;

                    case plotType.P2:
                        SetPrincipalCentroidValue(i, 1, element, face, enableSmoothing);
                        break;

                    case plotType.P3:
                        SetPrincipalCentroidValue(i, 2, element, face, enableSmoothing);
                        break;

                    case plotType.VonMises:
                        SetVonMisesCentroidValue(i, element, face, enableSmoothing);
                        break;

                    case plotType.Tresca:
                        SetTrescaCentroidValue(i, element, face, enableSmoothing);
                        break;
                    // Inside the switch, continue moves on to the next face; here it acts like
                    // break because nothing follows the switch in the loop body.
                    default:
                        continue;
                }
            }
        }

        /// <summary>
        /// Sets a face's centroid value to the weighted average of one stress component over the
        /// face's nodes. With smoothing, each node's value comes from getAverageValue for that
        /// local face position. Without smoothing, the element's own per-node Stress rows,
        /// addressed through face.indices, are used. A face with six indices is averaged over six
        /// values; any other face is read as eight, so it needs at least eight indices.
        /// </summary>
        private void SetStressCentroidValue(byte indexFace, int stressIndex, Element element, Element.Face face, bool enableSmoothing)
        {
            double value;

            if (enableSmoothing)
            {
                if (face.indices.Length == 6)
                {

                    // Smoothed path: face positions 0 to 5, each resolved through getAverageValue
                    // with the mesh nodes.
                    value = Element.WeightedAverage(
                    element.getAverageValue(indexFace, 0, Nodes).Stress[stressIndex],
                    element.getAverageValue(indexFace, 1, Nodes).Stress[stressIndex],
                    element.getAverageValue(indexFace, 2, Nodes).Stress[stressIndex],
                    element.getAverageValue(indexFace, 3, Nodes).Stress[stressIndex],
                    element.getAverageValue(indexFace, 4, Nodes).Stress[stressIndex],
                    element.getAverageValue(indexFace, 5, Nodes).Stress[stressIndex] );

                }
                else
                {
                    value = Element.WeightedAverage(
                    element.getAverageValue(indexFace, 0, Nodes).Stress[stressIndex],
                    element.getAverageValue(indexFace, 1, Nodes).Stress[stressIndex],
                    element.getAverageValue(indexFace, 2, Nodes).Stress[stressIndex],
                    element.getAverageValue(indexFace, 3, Nodes).Stress[stressIndex],
                    element.getAverageValue(indexFace, 4, Nodes).Stress[stressIndex],
                    element.getAverageValue(indexFace, 5, Nodes).Stress[stressIndex],
                    element.getAverageValue(indexFace, 6, Nodes).Stress[stressIndex],
                    element.getAverageValue(indexFace, 7, Nodes).Stress[stressIndex]  );

                }
            }
            else
            {
                if (face.indices.Length == 6)
                {
                    // Unsmoothed path: face.indices maps each face position to the element's local
                    // node row in Stress.
                    value = Element.WeightedAverage(
                    element.Stress[face.indices[0], stressIndex],
                    element.Stress[face.indices[1], stressIndex],
                    element.Stress[face.indices[2], stressIndex],
                    element.Stress[face.indices[3], stressIndex],
                    element.Stress[face.indices[4], stressIndex],
                    element.Stress[face.indices[5], stressIndex]);

                }
                else
                {
                    value = Element.WeightedAverage(
                    element.Stress[face.indices[0], stressIndex],
                    element.Stress[face.indices[1], stressIndex],
                    element.Stress[face.indices[2], stressIndex],
                    element.Stress[face.indices[3], stressIndex],
                    element.Stress[face.indices[4], stressIndex],
                    element.Stress[face.indices[5], stressIndex],
                    element.Stress[face.indices[6], stressIndex],
                    element.Stress[face.indices[7], stressIndex]);

                }
            }

            // Only the centroid plot value is written here; the running extremes are not updated.
            face.centroid.plotValue = value;
        }

        /// <summary>
        /// Same averaging scheme as SetStressCentroidValue, applied to one principal column (0, 1
        /// or 2) of the Principals results.
        /// </summary>
        private void SetPrincipalCentroidValue(byte indexFace, int principalIndex, Element element, Element.Face face, bool enableSmoothing)
        {   
            double value;

            if (enableSmoothing)
            {
                if (face.indices.Length == 6)
                {
                    value = Element.WeightedAverage(
                    element.getAverageValue(indexFace, 0, Nodes).Principals[principalIndex],
                    element.getAverageValue(indexFace, 1, Nodes).Principals[principalIndex],
                    element.getAverageValue(indexFace, 2, Nodes).Principals[principalIndex],
                    element.getAverageValue(indexFace, 3, Nodes).Principals[principalIndex],
                    element.getAverageValue(indexFace, 4, Nodes).Principals[principalIndex],
                    element.getAverageValue(indexFace, 5, Nodes).Principals[principalIndex]);

                }
                else
                {
                    value = Element.WeightedAverage(
                    element.getAverageValue(indexFace, 0, Nodes).Principals[principalIndex],
                    element.getAverageValue(indexFace, 1, Nodes).Principals[principalIndex],
                    element.getAverageValue(indexFace, 2, Nodes).Principals[principalIndex],
                    element.getAverageValue(indexFace, 3, Nodes).Principals[principalIndex],
                    element.getAverageValue(indexFace, 4, Nodes).Principals[principalIndex],
                    element.getAverageValue(indexFace, 5, Nodes).Principals[principalIndex],
                    element.getAverageValue(indexFace, 6, Nodes).Principals[principalIndex],
                    element.getAverageValue(indexFace, 7, Nodes).Principals[principalIndex]);

                }
            }
            else
            {
                if (face.indices.Length == 6)
                {
                    // element.Faces[indexFace] is the same object as face, because the caller
                    // passes the face's own position in Faces.
                    value = Element.WeightedAverage(
                    element.Principals[element.Faces[indexFace].indices[0], principalIndex],
                    element.Principals[element.Faces[indexFace].indices[1], principalIndex],
                    element.Principals[element.Faces[indexFace].indices[2], principalIndex],
                    element.Principals[element.Faces[indexFace].indices[3], principalIndex],
                    element.Principals[element.Faces[indexFace].indices[4], principalIndex],
                    element.Principals[element.Faces[indexFace].indices[5], principalIndex]);

                }
                else
                {
                    value = Element.WeightedAverage(
                    element.Principals[element.Faces[indexFace].indices[0], principalIndex],
                    element.Principals[element.Faces[indexFace].indices[1], principalIndex],
                    element.Principals[element.Faces[indexFace].indices[2], principalIndex],
                    element.Principals[element.Faces[indexFace].indices[3], principalIndex],
                    element.Principals[element.Faces[indexFace].indices[4], principalIndex],
                    element.Principals[element.Faces[indexFace].indices[5], principalIndex],
                    element.Principals[element.Faces[indexFace].indices[6], principalIndex],
                    element.Principals[element.Faces[indexFace].indices[7], principalIndex]);
                }
            }

            face.centroid.plotValue = value;
        }

        /// <summary>
        /// Averages the Von Mises value over the face's six or eight nodes, using either smoothed
        /// node averages or the element's per-node VonMises array.
        /// </summary>
        private void SetVonMisesCentroidValue(byte indexFace, Element element, Element.Face face, bool enableSmoothing)
        {
            int faceLength;
            double value;
          

            if (enableSmoothing)
            {
                faceLength = face.indices.Length;

                if (faceLength == 6)
                {
                    value = Element.WeightedAverage(element.getAverageValue(indexFace, 0, Nodes).VonMises, element.getAverageValue(indexFace, 1, Nodes).VonMises, element.getAverageValue(indexFace, 2, Nodes).VonMises, element.getAverageValue(indexFace, 3, Nodes).VonMises, element.getAverageValue(indexFace, 4, Nodes).VonMises, element.getAverageValue(indexFace, 5, Nodes).VonMises);

                }
                else
                {
                    value = Element.WeightedAverage(
                    element.getAverageValue(indexFace, 0, Nodes).VonMises,
                    element.getAverageValue(indexFace, 1, Nodes).VonMises,
                    element.getAverageValue(indexFace, 2, Nodes).VonMises,
                    element.getAverageValue(indexFace, 3, Nodes).VonMises,
                    element.getAverageValue(indexFace, 4, Nodes).VonMises,
                    element.getAverageValue(indexFace, 5, Nodes).VonMises,
                    element.getAverageValue(indexFace, 6, Nodes).VonMises,
                    element.getAverageValue(indexFace, 7, Nodes).VonMises);

                }
            }
            else
            {
                faceLength = face.indices.Length;

                if (faceLength == 6)
                {
                    value = Element.WeightedAverage(element.VonMises[face.indices[0]], element.VonMises[face.indices[1]], element.VonMises[face.indices[2]], element.VonMises[face.indices[3]], element.VonMises[face.indices[4]], element.VonMises[face.indices[5]]);

                }
                else
                {
                    value = Element.WeightedAverage(
                    element.VonMises[face.indices[0]],
                    element.VonMises[face.indices[1]],
                    element.VonMises[face.indices[2]],
                    element.VonMises[face.indices[3]],
                    element.VonMises[face.indices[4]],
                    element.VonMises[face.indices[5]],
                    element.VonMises[face.indices[6]],
                    element.VonMises[face.indices[7]]);

                }
            }

            face.centroid.plotValue = value;
        }

        /// <summary>
        /// Averages a Tresca value over the face's nodes. The smoothed path reads the Tresca field
        /// of getAverageValue. The unsmoothed path derives it at each node as principal column 0
        /// minus principal column 2; for example, principals of 120, 40 and -30 give 150 at that
        /// node.
        /// </summary>
        private void SetTrescaCentroidValue(byte indexFace, Element element, Element.Face face, bool enableSmoothing)
        {
            int faceLength;
            double value;

            if (enableSmoothing)
            {
                faceLength = face.indices.Length;

                if (faceLength == 6)
                {
                    value = Element.WeightedAverage(
                    element.getAverageValue(indexFace, 0, Nodes).Tresca,
                    element.getAverageValue(indexFace, 1, Nodes).Tresca,
                    element.getAverageValue(indexFace, 2, Nodes).Tresca,
                    element.getAverageValue(indexFace, 3, Nodes).Tresca,
                    element.getAverageValue(indexFace, 4, Nodes).Tresca,
                    element.getAverageValue(indexFace, 5, Nodes).Tresca);

                }
                else
                {
                    value = Element.WeightedAverage(
                    element.getAverageValue(indexFace, 0, Nodes).Tresca,
                    element.getAverageValue(indexFace, 1, Nodes).Tresca,
                    element.getAverageValue(indexFace, 2, Nodes).Tresca,
                    element.getAverageValue(indexFace, 3, Nodes).Tresca,
                    element.getAverageValue(indexFace, 4, Nodes).Tresca,
                    element.getAverageValue(indexFace, 5, Nodes).Tresca,
                    element.getAverageValue(indexFace, 6, Nodes).Tresca,
                    element.getAverageValue(indexFace, 7, Nodes).Tresca);

                }
            }
            else
            {
                faceLength = face.indices.Length;

                if (faceLength == 6)
                {
                    value = Element.WeightedAverage(
                        element.Principals[face.indices[0], 0] - element.Principals[face.indices[0], 2],
                        element.Principals[face.indices[1], 0] - element.Principals[face.indices[1], 2],
                        element.Principals[face.indices[2], 0] - element.Principals[face.indices[2], 2],
                        element.Principals[face.indices[3], 0] - element.Principals[face.indices[3], 2],
                        element.Principals[face.indices[4], 0] - element.Principals[face.indices[4], 2],
                        element.Principals[face.indices[5], 0] - element.Principals[face.indices[5], 2]);

                }
                else
                {
                    value = Element.WeightedAverage(
                        element.Principals[face.indices[0], 0] - element.Principals[face.indices[0], 2],
                        element.Principals[face.indices[1], 0] - element.Principals[face.indices[1], 2],
                        element.Principals[face.indices[2], 0] - element.Principals[face.indices[2], 2],
                        element.Principals[face.indices[3], 0] - element.Principals[face.indices[3], 2],
                        element.Principals[face.indices[4], 0] - element.Principals[face.indices[4], 2],
                        element.Principals[face.indices[5], 0] - element.Principals[face.indices[5], 2],
                        element.Principals[face.indices[6], 0] - element.Principals[face.indices[6], 2],
                        element.Principals[face.indices[7], 0] - element.Principals[face.indices[7], 2]);
                }
            }

            face.centroid.plotValue = value;
        }

        /// <summary>
        /// Widens the running range with value and records the node index that produced each new
        /// extreme; beamScale holds the minimum and maxPlotValue the maximum. A value equal to the
        /// current extreme keeps the earlier node.
        /// </summary>
        private void TrackExtremesByNode(double value, int nodeIdx)
        {
            if (value < beamScale)
            {
                beamScale = value;
                minNodeId = nodeIdx;
            }

            if (value > maxPlotValue)
            {
                maxPlotValue = value;
                maxNodeId = nodeIdx;
            }
        }

        /// <summary>
        /// Like TrackExtremesByNode, except the recorded id is element.Connection[indexFace], the
        /// global node at that local position of the element.
        /// </summary>
        private void TrackExtremesByElement(double value, Element element, int indexFace)
        {
            if (value < beamScale)
            {
                beamScale = value;
                minNodeId = element.Connection[indexFace];
            }

            if (value > maxPlotValue)
            {
                maxPlotValue = value;
                maxNodeId = element.Connection[indexFace];
            }
        }

        /// <summary>
        /// Range-only variant used by the beam samples: it moves beamScale and maxPlotValue but
        /// leaves the node ids alone. With a range of 1 to 5, a value of 3 changes nothing and a
        /// value of 7 raises the maximum to 7.
        /// </summary>
        private void TrackExtremes(double value)
        {
            if (value < beamScale)
            {
                beamScale = value;
            }

            if (value > maxPlotValue)
            {
                maxPlotValue = value;
            }
        }

        /// <summary>
        /// Edges color
        /// </summary>
        public Color ElementEdgeColor
        {
            get
            {
                return edgeColor;
            }
            set
            {
                edgeColor = value;
            }
        }

        /// <summary>
        /// Whether or not the mesh has been solved
        /// </summary>
        public bool Solved
        {
            get
            {
                // A mesh counts as solved as soon as post-processing has been requested; no
                // separate solve state is kept.
                return PostProcessingRequested;
            }
        }

        /// <summary>
        /// Compiles the entity's graphics data.
        /// </summary>
        /// <param name="data">Object containing the tessellation parameters of the current viewport (MaxFacetEdge and ChordTol)</param>
        public override void Compile(CompileParams data)
        {
            // Resets the current wire color before the compile calls below run their callbacks.
            data.RenderContext.InitializeCurrentWireColor();

            // Centroid unknowns of visible faces are refreshed from the nodes before compiling,
            // except for the beam diagram plot.
            if (currentPlot != plotType.BeamDiagram)
            {
                foreach (var element in elements)
                {
                    if (element.Faces != null)
                    {
                        foreach (var face in element.Faces)
                        {
                            if (face.visible)
                            {
                                face.UpdateCentroidUnknowns(Nodes, element.Connection);
                            }
                        }
                    }
                }
            }

            // d is the offset applied to solids, edges and wires. It is 0 for the beam diagram or
            // while a clipping plane is set, so those views show the undeformed shape; otherwise
            // it is displacementScale.
            double d = (currentPlot == plotType.BeamDiagram) || ClippingPlane != null ? 0 : displacementScale;

            // Legend-colored results go into legendGraphics only when post-processing is on, a
            // legend exists and the plot is not the beam diagram. DrawPlotMaterial later checks
            // legendGraphics.IsValid() to choose between this buffer and solidGraphics.
            if (PostProcessingRequested && data.Legend != null && currentPlot != plotType.BeamDiagram)
            {
                data.RenderContext.Compile(legendGraphics, DrawEntity, data.Legend);
            }
            else
            {
                // The boxed double d is the value DrawElementsWithColor casts back from its
                // parameter.
                data.RenderContext.Compile(solidGraphics, DrawElementsWithColor, d);
            }

            // Beam meshes compile the beam buffers with the full displacementScale rather than d:
            // deformed beams once post-processing is requested, undeformed beams before that.
            // Other meshes compile the body edges with d.
            if (IsBeamStudy)
            {
                if (PostProcessingRequested)
                {
                    data.RenderContext.Compile(beamGraphics2, DrawBeamElements, displacementScale);
                }
                else
                {
                    data.RenderContext.Compile(beamGraphics, DrawUndeformedBeams, displacementScale);
                }
            }
            else
            {
                BodyMesh.CompileEdges(d, data);
            }

            // Edge wires from edgeIndices go into inc, which DrawWireframe later draws.
            data.RenderContext.Compile(inc, DrawWireLines, new Mesh.EdgeDrawData() { wireframeOffset = d });

            // Solved beam meshes with a result plot fill edgeGraphics with the unsmoothed plot
            // triangles; all other cases fill it with the plain element triangles.
            if (IsBeamStudy && PostProcessingRequested && currentPlot != plotType.BeamDiagram)
                data.RenderContext.Compile(edgeGraphics, DrawPlotSurface, new Mesh.EdgeDrawData() { wireframeOffset = d });
            else
                data.RenderContext.Compile(edgeGraphics, DrawElementTriangles, new Mesh.EdgeDrawData() { wireframeOffset = d });

            EntityList = null;


            // Section meshes are compiled only while a clipping plane is set, although
            // DrawPlotMaterial draws whatever sectionMeshes holds.
            if (ClippingPlane != null)
            {
                foreach (var mesh in sectionMeshes)
                {
                    mesh.Compile(data);
                }
            }
        }

        /// <summary>
        /// Edge-buffer variant of DrawPlotTriangles with smoothing off, so beam studies take the
        /// DrawDisplacedElements path.
        /// </summary>
        private void DrawPlotSurface(RenderContextBase context, object myParams)
        {
            DrawPlotTriangles(context, myParams, false);
        }

        /// <summary>
        /// Emits every element's triangles in one batch between GLBeginDrawTriangles and GLEnd,
        /// displaced by the offset in the EdgeDrawData. Two-dimensional meshes pass the Z axis as
        /// the normal and three-dimensional ones pass a null normal. Any other dimension count
        /// draws nothing between the begin and end calls.
        /// </summary>
        private void DrawElementTriangles(RenderContextBase context, object myParams)
        {
            var meshParams = (Mesh.EdgeDrawData)myParams;

            context.GLBeginDrawTriangles();
            switch (NumberOfDimensions)
            {
                case 2:
                    var normal = Vector3D.AxisZ;
                    foreach (Fem.Element elem in elements)
                    {
                            elem.Draw(context, normal, Nodes, meshParams.wireframeOffset);
                           
                    }
                    break;
                
                case 3:
                    foreach (Fem.Element elem in elements)
                    {
                            elem.Draw(context, (Vector3D)null, Nodes, meshParams.wireframeOffset);
                        
                    }
                    break;
            }
            context.GLEnd();
        }

       
        /// <summary>
        /// Fills the solid buffer with each element in its material's diffuse color, displaced by
        /// the boxed double parameter. Color material mode is switched on for the batch and back to
        /// ColorDisabled afterwards, so the mode does not carry over to later drawing. Joint2D
        /// elements are skipped, and dimension counts other than 2, 3 or 6 draw nothing.
        /// </summary>
        private void DrawElementsWithColor(RenderContextBase context, object myParam)
        {
            context.ColorMaterialMode = colorMaterialType.AmbientAndDiffuse;

            context.GLBeginDrawTriangles();
            var Normal = Vector3D.AxisZ;
            switch (NumberOfDimensions)
            {
                case 2:
                case 3:
                case 6:
                    foreach (Fem.Element elem in elements)
                    {
                        if (elem is Fem.Joint2D)
                            continue;
                        
                            elem.Draw(context, Normal, elem.Material.Diffuse, Nodes, (double)myParam);
                        
                    }
                    break;
            }
            context.GLEnd();

            context.ColorMaterialMode = colorMaterialType.ColorDisabled;
        }

        /// <summary>
        /// Builds a flat point list with two entries per edge row of edgeIndices (three edges give
        /// six points) and draws the list as line segments displaced by the offset. An empty
        /// edgeIndices draws nothing.
        /// </summary>
        private void DrawWireLines(RenderContextBase context, object myParanms)
        {
            Mesh.EdgeDrawData meshParams = (Mesh.EdgeDrawData)myParanms;

            int length = edgeIndices.GetLength(0);
            Point3D[] pts;
            int j;

            if (length > 0)
            {
                pts = new Point3D[length * 2];
                j = 0;
                for (int i = 0; i < edgeIndices.GetLength(0); ++i)
                {
                    pts[j++] = (Node)this.Nodes[edgeIndices[i, 0]];
                    pts[j++] = (Node)this.Nodes[edgeIndices[i, 1]];
                }

                // While a clipping plane is set, the wires follow the undeformed shape, matching
                // the zero offset used for the solids.
                double wireframeOffset = ClippingPlane != null ? 0 : meshParams.wireframeOffset;

                context.DrawLinesWithDisplacement(pts, wireframeOffset, false);
            }
        }

        /// <summary>
        /// Draw callback for the legend buffer. When elementTexture is set, 1D texture wrap mode is
        /// turned on for the smoothed plot triangles; otherwise per-vertex colors are used through
        /// the color material mode. Each setting is undone afterwards in the matching branch.
        /// </summary>
        protected override void DrawEntity(RenderContextBase context, object myParams)
        {
            if (elementTexture != null)
                context.SetTexture1DWrapMode(true);
            else
                context.ColorMaterialMode = colorMaterialType.AmbientAndDiffuse;

            DrawPlotTriangles(context, myParams, true);

            if (elementTexture != null)         
                context.SetTexture1DWrapMode(false);            
            else
                context.ColorMaterialMode = colorMaterialType.ColorDisabled;
        }

        /// <summary>
        /// Chooses how element colors are drawn from the study type, currentPlot and
        /// enableSmoothing, all inside one triangle batch. Beam studies use legend-colored surfaces
        /// or elements only when enableSmoothing is true, and displaced-element coloring otherwise.
        /// Other meshes ignore enableSmoothing: they use surface coloring when showFaces is set or
        /// a displacement is plotted, and element coloring otherwise.
        /// </summary>
        private void DrawPlotTriangles(RenderContextBase context, object myParams, bool enableSmoothing)
        {
           
            context.GLBeginDrawTriangles();

            var normal = Vector3D.AxisZ;

            // Zero offset while a clipping plane is set; otherwise displacementScale.
            double offset = ClippingPlane != null ? 0 : displacementScale;

            if (IsBeamStudy)
            {
                // Displacement and rotation plots color whole surfaces; all other plot types color
                // per element.
                if (currentPlot == plotType.U || currentPlot == plotType.Ux || currentPlot == plotType.Uy || currentPlot == plotType.Uz ||
                    currentPlot == plotType.Rx || currentPlot == plotType.Ry || currentPlot == plotType.Rz)
                {
                    if (enableSmoothing)
                        DrawLegendColoredSurfaces(context, normal, myParams, offset);
                    else
                        DrawDisplacedElements(context, offset);


                }
                else
                {
                    if (enableSmoothing)
                        DrawLegendColoredElements(context, normal, myParams, offset);
                    else
                        DrawDisplacedElements(context, offset);
                }

            }
            else if (showFaces || currentPlot == plotType.U || currentPlot == plotType.Ux || currentPlot == plotType.Uy || currentPlot == plotType.Uz)
            {
                DrawLegendColoredSurfaces(context, normal, myParams, offset);
            }
            else
                DrawLegendColoredElements(context, normal, myParams, offset);

            context.GLEnd();
        }

        /// <summary>
        /// Draws every element as a deformed beam scaled by the boxed double parameter. The foreach
        /// cast requires every element to be a Beam2D, or every one a Beam, in line with
        /// IsBeam2DStudy, which checks only the first element.
        /// </summary>
        void DrawBeamElements(RenderContextBase context, object myParam)
        {
            if (IsBeam2DStudy)
            {
                foreach (Beam2D elem in elements)
                {
                    elem.DrawBeam(context, Nodes, (double)myParam);
                }
            }
            else
            {
                foreach (Beam elem in elements)
                {
                    elem.DrawBeam(context, Nodes, (double)myParam);
                }
            }
        }

        /// <summary>
        /// Draws each beam straight between its two connected nodes, with no displacement, and does
        /// not read the parameter. The same all-one-type cast rule as DrawBeamElements applies.
        /// </summary>
        void DrawUndeformedBeams(RenderContextBase context, object myParam)
        {
            if (IsBeam2DStudy)
            {
                foreach (Beam2D elem in elements)
                {
                    elem.DrawBeamWithNoDisplacement(context, (Node)Nodes[elem.Connection[0]], (Node)Nodes[elem.Connection[1]]);
                }
            }
            else
            {
                foreach (Beam elem in elements)
                {
                    elem.DrawBeamWithNoDisplacement(context, (Node)Nodes[elem.Connection[0]], (Node)Nodes[elem.Connection[1]]);
                }
            }
        }

        /// <summary>
        /// Whether or not the mesh is a beam 
        /// </summary>
        public bool IsBeamStudy
        {
            get
            {
                // Decided from the first element alone: the mesh is a beam study when elements[0]
                // is a Beam or Beam2D. A null or empty element array gives false.
                return elements != null && elements.Length > 0 && (elements[0] is Beam || elements[0] is Beam2D);
            }
        }

        /// <summary>
        /// Whether or not the mesh is a 2d beam 
        /// </summary>
        public bool IsBeam2DStudy
        {
            get
            {
                return elements != null && elements.Length > 0 && elements[0] is Beam2D;
            }
        }

        /// <summary>
        /// Colors each element from the legend palette, with beamScale as the low end and
        /// maxPlotValue as the high end of the range. The sharp variant is used when a texture is
        /// present and the smooth one otherwise. myParams must be the Legend that Compile passed
        /// for the legend buffer.
        /// </summary>
        private void DrawLegendColoredElements(RenderContextBase context, Vector3D normal, object myParams, double cachedOffset)
        {

            Color[] cp = ((Legend)myParams).ColorTable.ToArray().ConvertColorTable();

            foreach (Element elem in elements)
            {
                if (elementTexture != null)
                    elem.DrawWithSharpColorElement(context, normal, Nodes, beamScale, maxPlotValue, cachedOffset, cp);
                else
                    elem.DrawWithSmoothColorElement(context, normal, Nodes, beamScale, maxPlotValue, cachedOffset, cp);
            }
        }

        /// <summary>
        /// Draws each element with its own beam coloring at the given offset; no legend range is
        /// passed here.
        /// </summary>
        private void DrawDisplacedElements(RenderContextBase context, double cachedOffset)
        {
            foreach (Element elem in elements)
            {
                elem.DrawBeamWithColors(context, Nodes, cachedOffset);
            }
        }

        /// <summary>
        /// Surface counterpart of DrawLegendColoredElements, using the same palette, range and
        /// texture-based choice between sharp and smooth variants.
        /// </summary>
        private void DrawLegendColoredSurfaces(RenderContextBase context, Vector3D normal, object myParams, double cachedOffset)
        {
            Color[] cp = ((Legend)myParams).ColorTable.ToArray().ConvertColorTable();

            foreach (Element elem in elements)
            {
                if (elementTexture != null)
                    elem.DrawWithSharpColor(context, normal, Nodes, beamScale, maxPlotValue, cachedOffset, cp);
                else
                    elem.DrawWithSmoothColor(context, normal, Nodes, beamScale, maxPlotValue, cachedOffset, cp);
            }
        }

        /// <summary>
        /// Call a given method to draw using a flat shading method of rendering.
        /// </summary>
        /// <param name="data">Object containing <see cref="Viewport"/> and <see cref="RenderContextBase"/></param>
        protected internal override void DrawFlat(DrawParams data)
        {
            // Fixed-function OpenGL path: saves the texture attributes and sets the texture
            // environment to Replace, so texel colors are used unchanged for flat shading.
            // Otherwise the current shader is pushed and this entity's shader is set.
            if (data.ShaderParams == null && !data.RenderContext.IsDirect3D)
            {
                OpenGL.gl.PushAttrib(OpenGL.MaskFlags.TextureBit);
                OpenGL.gl.TexEnvi(OpenGL.TextureEnvironmentTarget.TextureEnv, OpenGL.TextureEnvironmentParameter.TextureEnvMode, (int)OpenGL.TextureEnvironmentMode.Replace);
            }
            else
            {
                data.ShaderParams.renderContext.PushShader();
                SetShader(data);
            }

            // Passing flatShaded as true also makes DrawPlotMaterial set the ambient colors to
            // white when a texture is used.
            DrawPlotMaterial(data, true);

            // The same test as above decides whether to pop the attributes or the shader, so each
            // push is paired with its matching pop.
            if (data.ShaderParams == null && !data.RenderContext.IsDirect3D)
            {
                OpenGL.gl.PopAttrib();
            }
            else
            {
                data.ShaderParams.renderContext.PopShader();
            }
        }

        /// <summary>
        /// Call a given method to draw.
        /// </summary>
        /// <param name="data">Object containing <see cref="Viewport"/> and <see cref="RenderContextBase"/></param>
        protected internal override void Draw(DrawParams data)
        {
            // Shaded draw: the same material logic as the flat path, without the ambient override.
            DrawPlotMaterial(data, false);
        }

        /// <summary>
        /// Draws either the legend-colored buffer or the solid buffer, applying the clipping plane
        /// around the buffer draw and drawing the section meshes after it. The legend branch runs
        /// only for a non-diagram plot after post-processing, and only when legendGraphics has been
        /// compiled. It saves the front and back material colors, draws with a white-tinted texture
        /// or with vertex colors, and restores the saved colors before returning.
        /// </summary>
        private void DrawPlotMaterial(DrawParams data, bool flatShaded)
        {
            if (data.ShaderParams == null)
            {
                // Modulate combines the texture with lighting in shaded modes; in flat and
                // wireframe modes the texture environment is left as the caller set it.
                if (data.Viewport.DisplayMode != displayType.Flat && data.Viewport.DisplayMode != displayType.Wireframe && !data.RenderContext.IsDirect3D)
                    OpenGL.gl.TexEnvi(OpenGL.TextureEnvironmentTarget.TextureEnv, OpenGL.TextureEnvironmentParameter.TextureEnvMode, (int)OpenGL.TextureEnvironmentMode.Modulate);
            }

            ClippingPlane previousRenderingPlane;
            if (currentPlot != plotType.BeamDiagram && PostProcessingRequested && legendGraphics.IsValid())
            {
                // Material colors are saved here so they can be restored after the plot draw.
                Color diffuse = data.RenderContext.CurrentMaterial.Diffuse;
                Color backDiffuse = data.RenderContext.CurrentBackMaterial.Diffuse;
                Color specular = data.RenderContext.CurrentMaterial.Specular;
                Color ambient = data.RenderContext.CurrentMaterial.Ambient;
                Color backAmbient = data.RenderContext.CurrentBackMaterial.Ambient;

                // The diffuse color is kept, while ambient becomes a fixed gray and specular black
                // for the plot draw.
                data.RenderContext.SetMaterial(diffuse, diffuse, Color.FromArgb(92, 92, 92), Color.FromArgb(0, 0, 0), data.RenderContext.CurrentMaterial.Shininess, false);

                if (elementTexture != null)
                {
                    data.RenderContext.SetTexture(elementTexture);

                    // A white diffuse lets the texture colors show unaltered while keeping the
                    // original alpha.
                    data.RenderContext.SetMaterialFrontAndBackDiffuse(Color.FromArgb(diffuse.A, 255, 255, 255), false);

                    if (flatShaded)
                    {
                        data.RenderContext.SetMaterialFrontAmbient(Color.FromArgb(diffuse.A, 255, 255, 255), false);
                        data.RenderContext.SetMaterialBackAmbient(Color.FromArgb(diffuse.A, 255, 255, 255), false);
                    }
                }

                // Clipping is applied only around the main buffer draw; RestoreClippingPlane must
                // follow the draw with the plane returned here.
                ApplyClippingPlane(data, out previousRenderingPlane);

                data.RenderContext.Draw(legendGraphics, primitiveType.Triangles);

                RestoreClippingPlane(data, previousRenderingPlane);

                // Section meshes are drawn after the viewport plane has been put back.
                foreach (var mesh in sectionMeshes)
                {
                    mesh.Draw(data);
                }

                if (elementTexture != null)
                    data.RenderContext.SetTexture1DWrapMode(true);

                data.RenderContext.SetTexture1DWrapMode(false);

                // A bound texture is closed; without one, the color diffuse is reset instead.
                if (elementTexture != null)
                    data.RenderContext.CloseTexture(false);
                else
                    data.RenderContext.ResetColorDiffuse();

                data.RenderContext.SetMaterial(diffuse, backDiffuse, ambient, specular, data.RenderContext.CurrentMaterial.Shininess, false);
                data.RenderContext.SetMaterialBackAmbient(backAmbient, false); // restores back ambient
            }
            else
            {
                ApplyClippingPlane(data, out previousRenderingPlane);

                data.RenderContext.Draw(solidGraphics, primitiveType.Triangles);

                RestoreClippingPlane(data, previousRenderingPlane);

                foreach (var mesh in sectionMeshes)
                {
                    mesh.Draw(data);
                }
            }
        }


        /// <summary>
        /// Undoes ApplyClippingPlane. Its condition matches ApplyClippingPlane's, so it writes
        /// ClippingPlane1 back, and reprocesses the viewport clipping planes, only when the earlier
        /// call actually replaced the plane.
        /// </summary>
        private void RestoreClippingPlane(DrawParams data, ClippingPlane previousRenderingPlane)
        {
            // If the plane existed swap back, else (if null) removes.
            bool clippingByFace = ClippingMethod == clippingMethodType.ByElement;

            if (ClippingPlane != null && !clippingByFace && RegenMode != regenType.RegenAndCompile)
            {
                data.Viewport.ViewportLayout.ClippingPlane1 = previousRenderingPlane;
                data.RenderContext.ProcessClippingPlanes(data.Viewport.ViewportLayout.lre, true);
            }
        }

        /// <summary>
        /// Set the rendering clipping plane returning the replaced one.
        /// </summary>
        private void ApplyClippingPlane(DrawParams data, out ClippingPlane previousRenderingPlane)
        {
            // null marks that nothing was replaced; since RestoreClippingPlane tests the same
            // condition, no swap back happens in that case.
            previousRenderingPlane = null;

            bool clippingByFace = ClippingMethod == clippingMethodType.ByElement;

            // The viewport plane is swapped only when this mesh has a clipping plane, clips by
            // plane rather than by element, and the regen mode is not RegenAndCompile.
            if (ClippingPlane != null && !clippingByFace && RegenMode != regenType.RegenAndCompile)
            {
                previousRenderingPlane = data.Viewport.ViewportLayout.ClippingPlane1;
                // A new ClippingPlane built from this mesh's plane replaces the viewport's first
                // plane, and the clipping planes are reprocessed so it applies to the next draw.
                data.Viewport.ViewportLayout.ClippingPlane1 = new ClippingPlane(ClippingPlane, true);
                data.RenderContext.ProcessClippingPlanes(data.Viewport.ViewportLayout.lre, true);
            }
        }

        /// <summary>
        /// Sets the Shader parameters.
        /// </summary>
        /// <param name="data"></param>
        protected internal override void SetShader(DrawParams data)
        {
            // Selected meshes use the base shader unchanged; an unselected mesh on a context
            // without shader support gets no shader change here.
            if (Selected)
            {
                base.SetShader(data);
            }
            else if (data.RenderContext.ShadersSupported)
            {
                // Plot results are drawn with a 1D texture shader; the flag is set only for the
                // base call and cleared right after it.
                if (currentPlot != plotType.BeamDiagram && PostProcessingRequested)
                {
                    data.ShaderParams.Texture1D = true;
                    base.SetShader(data);
                    data.ShaderParams.Texture1D = false;
                }
                else
                {
                    // Other drawing uses vertex colors: Multicolor when lighting is on,
                    // MulticolorNoLightsWithNormals when it is off. Both flags are cleared after
                    // base.SetShader, so they affect only that call.
                    if (data.ShaderParams.Lighting)
                    {
                        data.ShaderParams.Multicolor = true;
                    }
                    else // no lights
                    {
                        // shader emulates gl.ColorMaterial(gl.FRONT_AND_BACK, gl.AMBIENT_AND_DIFFUSE);
                        // shader emulates gl.Enable(gl.COLOR_MATERIAL);
                        data.ShaderParams.MulticolorNoLightsWithNormals = true;
                    }

                    base.SetShader(data);
                    data.ShaderParams.MulticolorNoLightsWithNormals = false;
                    data.ShaderParams.Multicolor = false;
                }
            }
        }

        /// <summary>
        /// Draw the entity using the <see cref="shading"/> of <see cref="System.Drawing.Color.Black"/>.
        /// </summary>
        /// <param name="data"></param>
        protected internal override void DrawWireframe(DrawParams data)
        {
            // Draws the wire buffer that DrawWireLines filled, under this mesh's clipping plane.
            ClippingPlane tmpRenderingPlane;
            ApplyClippingPlane(data, out tmpRenderingPlane);
            data.RenderContext.Draw(inc, primitiveType.Triangles);
            RestoreClippingPlane(data, tmpRenderingPlane);

            // Not clipped
            data.RenderContext.PushShader();
            data.RenderContext.SetShader(shaderType.Flat, null, false);
            // Nodes are drawn after RestoreClippingPlane, with a flat shader pushed and popped
            // around them, so this mesh's clipping plane does not apply to them.
            drawNodes(data.RenderContext);
            data.RenderContext.PopShader();
        }
    }
}
