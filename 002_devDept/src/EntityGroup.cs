/*
 * Groups STEP entities under a layer name and a second name, built either from a parsed record,
 * whose referenced ids are resolved later through the shared entity table, or directly from
 * existing entities. Direct construction sorts entities into three lists: surfaces, blocks and
 * everything else. Record construction fills only `Entities`, through the ResolveValue state
 * machine.
 */
using System.Collections.Generic;
using System.Collections;

using StepTranslator;

internal sealed class EntityGroup : StepEntity
{
    /// <summary>
    /// Holds point, axis, curve, cone, arc, plane and polyline entities. Surfaces and blocks go to
    /// their own lists.
    /// </summary>
    internal List<StepEntity> Entities;
    /// <summary>
    /// Filled only by the record constructor; the other constructors leave it null.
    /// </summary>
    internal List<int> EntityIds;
    internal string LayerName;
    internal string DefinitionName;
    internal List<StepEntity> Surfaces;
    internal List<StepEntity> Blocks;

    internal EntityGroup(StepRecord data, Hashtable stepListHTable) : base(data.asl, data.ask, string.Empty, stepListHTable)
    {
        // Both names come from the record's first two string fields, and the id list is read from
        // field index 0.
        LayerName = data.GetString(0);
        DefinitionName = data.GetString(1);
        EntityIds = new List<int>();
        // link entity
        data.GetIdList(0, ref EntityIds);

        // This first call advances the state machine one step. The ids are resolved only on a
        // later call in the Resolving state.
        ResolveValue();
    }

    public EntityGroup(StepEntity step, string tmpLayer, string tmpColor)
    {
        Entities = new List<StepEntity>();
        Surfaces = new List<StepEntity>();
        Blocks = new List<StepEntity>();

        // The first matching `is` test wins, so the order of these branches decides which list an
        // entity goes to. A step matching none of them is dropped, and both names stay unset.
        if (step is AxisDirectionEntity)
        {
            AxisDirectionEntity temp_axis_direction = step as AxisDirectionEntity;
            LayerName = tmpLayer;
            DefinitionName = tmpColor;
            Entities.Add(temp_axis_direction);
        }
        else if (step is CartesianPoint)
        {
            CartesianPoint tmpPoint = step as CartesianPoint;
            LayerName = tmpLayer;
            DefinitionName = tmpColor;
            Entities.Add(tmpPoint);
        }
        else if (step is CompositeCurve2)
        {
            CompositeCurve2 temp_composite_curve = step as CompositeCurve2;
            LayerName = tmpLayer;
            DefinitionName = tmpColor;
            Entities.Add(temp_composite_curve);
        }
        else if (step is ConeEntity)
        {
            ConeEntity a_cone = step as ConeEntity;
            LayerName = tmpLayer;
            DefinitionName = tmpColor;
            Entities.Add(a_cone);
        }
        else if (step is ArcEntity)
        {
            ArcEntity a_arc = step as ArcEntity;
            LayerName = tmpLayer;
            DefinitionName = tmpColor;
            Entities.Add(a_arc);
        }
        else if (step is CurveEntity2)
        {
            CurveEntity2 a_curve = step as CurveEntity2;
            LayerName = tmpLayer;
            DefinitionName = tmpColor;
            Entities.Add(a_curve);
        }
        else if (step is StepPlaneDefinition)
        {
            StepPlaneDefinition a_plane = step as StepPlaneDefinition;
            LayerName = tmpLayer;
            DefinitionName = tmpColor;
            Entities.Add(a_plane);
        }
        else if (step is Trimmed_Curve)
        {
            Trimmed_Curve trim = step as Trimmed_Curve;
            LayerName = tmpLayer;
            DefinitionName = tmpColor;
            Entities.Add(trim);
        }
        else if (step is Polyline)
        {
            Polyline my_polyline = step as Polyline;
            LayerName = tmpLayer;
            DefinitionName = tmpColor;
            Entities.Add(my_polyline);
        }
        else if (step is StepSurface)
        {
            StepSurface surface = step as StepSurface;
            LayerName = tmpLayer;
            DefinitionName = tmpColor;
            Surfaces.Add(surface);
        }
        else if (step is StepBlock)
        {
            StepBlock Block = step as StepBlock;
            LayerName = tmpLayer;
            DefinitionName = tmpColor;
            Blocks.Add(Block);
        }
    }

    /// <summary>
    /// Each entity in the list is sorted the same way as in the single-entity constructor. The
    /// group's names are overwritten on every matched item, so they end up holding the values of
    /// the last matched entity.
    /// </summary>
    public EntityGroup(List<StepEntity> entityLists, string tmpLayer, string tmpColor)
    {
        Entities = new List<StepEntity>();
        Surfaces = new List<StepEntity>();
        Blocks = new List<StepEntity>();

        foreach (StepEntity data in entityLists)
        {
            if (data is AxisDirectionEntity)
            {
                AxisDirectionEntity tmpAxisDirection = data as AxisDirectionEntity;
                LayerName = tmpLayer;
                DefinitionName = tmpColor;
                Entities.Add(tmpAxisDirection);
            }
            else if (data is CartesianPoint)
            {
                CartesianPoint tmpPoint = data as CartesianPoint;
                LayerName = tmpLayer;
                DefinitionName = tmpColor;
                Entities.Add(tmpPoint);
            }
            else if (data is CompositeCurve2)
            {
                CompositeCurve2 tmpCompositeCurve = data as CompositeCurve2;
                LayerName = tmpLayer;
                DefinitionName = tmpColor;
                Entities.Add(tmpCompositeCurve);
            }
            else if (data is ConeEntity)
            {
                ConeEntity tmpCone = data as ConeEntity;
                // For cones, arcs, curves, planes, trimmed curves and polylines, the layer is read
                // from the entity itself and `tmpLayer` is ignored. Other types take `tmpLayer`.
                LayerName = tmpCone.dzl();
                DefinitionName = tmpColor;
                Entities.Add(tmpCone);
            }
            else if (data is ArcEntity)
            {
                ArcEntity tmpArc = data as ArcEntity;
                LayerName = tmpArc.ebl();
                DefinitionName = tmpColor;
                Entities.Add(tmpArc);
            }
            else if (data is CurveEntity2)
            {
                CurveEntity2 tmpCurve = data as CurveEntity2;
                LayerName = tmpCurve.cna();
                DefinitionName = tmpColor;
                Entities.Add(tmpCurve);
            }
            else if (data is StepPlaneDefinition)
            {
                StepPlaneDefinition tmpPlane = data as StepPlaneDefinition;
                LayerName = tmpPlane.Label3();
                DefinitionName = tmpColor;
                Entities.Add(tmpPlane);
            }
            else if (data is Trimmed_Curve)
            {
                Trimmed_Curve tmpTrim = data as Trimmed_Curve;
                LayerName = tmpTrim.Layer;
                DefinitionName = tmpColor;
                Entities.Add(tmpTrim);
            }
            else if (data is Polyline)
            {
                Polyline tmpPoly = data as Polyline;
                LayerName = tmpPoly.Layer;
                DefinitionName = tmpColor;
                Entities.Add(tmpPoly);
            }
            else if (data is StepSurface)
            {
                StepSurface tmpSurface = data as StepSurface;
                LayerName = tmpLayer;
                DefinitionName = tmpColor;
                Surfaces.Add(tmpSurface);
            }
            else if (data is StepBlock)
            {
                StepBlock tmpBlock = data as StepBlock;
                LayerName = tmpLayer;
                DefinitionName = tmpColor;
                Blocks.Add(tmpBlock);
            }
        }
    }

    #region ResolveValue
    /// <summary>
    /// Runs a three-state machine: Initial moves to Resolving, Resolving looks up the ids, and
    /// Resolved only reports success. Callers must call it repeatedly until `solved` is true.
    /// </summary>
    internal override void ResolveValue()
    {
        // The result is reset first, so a call that finds nothing reports unsolved.
        solved = false;

        switch (State)
        {
            case ParseState.Initial:
                solved = false;

                State = ParseState.Resolving;
                break;

            case ParseState.Resolving:
                // entity composition
                Entities = new List<StepEntity>();

                foreach (int id in EntityIds)
                {
                    StepEntity tmpStep = FindEntity(id, stepListHTable);
                    // Ids missing from the table are skipped silently. One hit is enough to mark
                    // the group Resolved. For example, ids {5, 9} with only 9 found yields one
                    // entity and solved = true. If no id is found, the state stays Resolving, so
                    // the next call retries.
                    if (tmpStep != null)
                    {
                        Entities.Add(tmpStep);
                        solved = true;
                        State = ParseState.Resolved;
                    }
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
}
