/*
 * Exports and imports IGES subfigure definitions. AssignIds must run before WriteFields: it
 * converts each member entity into IGES parts, numbers them, links surface parts to their surface
 * and boundary ids, and fills memberIds. WriteFields then emits those ids after the depth, the
 * name and the count. ReadFields rebuilds the name and member pointers from a parsed record and
 * resolves each pointer against the given entity list.
 */
using System;
using System.Collections.Generic;
using devDept.Velsadex.Entities;
using devDept.Velsadex.Translators;

/// <summary>
/// Subfigure definition record (type 308) that writes a depth, a name and a list of member directory
/// pointers, and reads them back.
/// </summary>
sealed class SubfigureDefinition : IgesEntity
{
    private List<int> memberIds;
    private string name;
    private IList<Entity> entities;
    private int depth;

    #region Constructors
    public SubfigureDefinition(string name, int depth, IList<Entity> members)
        : base(StringLookup.Get(1484014973), colorMethodType.byEntity, 0, System.Drawing.Color.Empty)
    {
        TypeNumber = 308;
        TypeName = StringLookup.Get(1484014946);
        this.name = name;
        entities = members;
        this.depth = depth;
    }

    internal SubfigureDefinition(int type, int layer, int colorIndex, int color, bool isVisible, bool lineTypeFlags, int lineWeight)
        : base(type, layer, colorIndex, color, isVisible, lineTypeFlags, lineWeight)
    {

    }
    #endregion

    #region Methods

    public IList<int> GetMemberIds()
    {
        return memberIds;
    }

    public string GetName()
    {
        return name;
    }

    /// <summary>
    /// Gives each part of each member entity its id and records which ids become members; parts
    /// are added to Children in the same order they are numbered.
    /// </summary>
    public override void AssignIds(ref int newId)
    {
        IgesEntity[] parts;
        int previousId, i;
        int count = entities.Count;
        memberIds = new List<int>(count);
        for (i = 0; i < count; i++)
        {
            Entity entity = entities[i];
            // previousId and surfaceId restart at 0 for each entity; an entity whose part array is
            // null contributes nothing.
            previousId = 0;
            int surfaceId = 0;
            List<int> boundaryIds = new List<int>();
            parts = entity.ToIgesEntities();
            if (parts != null)
            {
                foreach (IgesEntity part in parts)
                {
                    part.AssignIds(ref newId);
                    part.SetStatus("7");
                    Children.Add(part);
                    // A two-part result is a surface followed by its trimmed wrapper; only the
                    // wrapper goes into the member list.
                    if (parts.Length == 2 && part is TrimmedSurface)
                    {
                        memberIds.Add(newId);
                        ((TrimmedSurface)part).SurfaceIndex = previousId;
                    }
                    else if (parts.Length > 2)
                    {
                        if (part is BoundaryCurve)
                        {
                            BoundaryCurve boundary = (BoundaryCurve)part;
                            // The part just before the first boundary curve is taken as the
                            // surface; every boundary then points to it, and its id is collected.
                            if (surfaceId == 0)
                                surfaceId = previousId;
                            boundary.SurfacePointer = surfaceId;
                            boundaryIds.Add(newId);
                        }
                        else if (part is BoundedSurface2)
                        {
                            // The bounded surface receives only the boundaries collected before
                            // it, so those must precede it in parts; it alone becomes the member.
                            memberIds.Add(newId);
                            BoundedSurface2 bounded = (BoundedSurface2)part;
                            bounded.SurfacePointer = surfaceId;
                            bounded.BoundaryPointers = boundaryIds.ToArray();
                        }
                    }
                    else if (parts.Length == 1)
                    {
                        // A single-part result is itself the member.
                        memberIds.Add(newId);
                    }
                    // previousId takes newId before AdvanceId moves it on, so the next part sees
                    // the value that was current while this one was handled.
                    previousId = newId;
                    part.AdvanceId(ref newId);
                }
            }
        }
    }

    public override void WriteFields(Dictionary<string, int> s)
    {
        base.WriteFields(s);
        // The fields are the depth, the name, then the member count followed by each id, and the
        // last id ends the record with a semicolon.
        AppendField(depth, ',');

        AppendField(name, ',');

        // An empty memberIds makes memberIds[count - 1] throw, so AssignIds must have produced
        // at least one member before this runs.
        int count = memberIds.Count;
        AppendField(count, ',');
        for (int i = 0; i < count - 1; i++)
        {
            AppendField(memberIds[i], ',');
        }

        AppendField(memberIds[count - 1], ';');
    }

    internal override void ReadFields(string arrayOfStrings, List<IgesEntity> igesEntities)
    {
        // Splitting on commas also splits a name that contains commas; the non-numeric pieces are
        // rejoined with commas below.
        string[] split = arrayOfStrings.TrimEnd(new char[] { ';' }).Split(new char[] { ',' });
        int fieldCount = split.Length;
        memberIds = new List<int>(fieldCount);
        string text = string.Empty;
        // Field 1, the depth, is parsed but not kept.
        ReadIGES.ParseIntegerField(split[1]);
        for (int i = 2; i < fieldCount; ++i)
        {
            int myPtr;
            // Integers other than 0 are kept as pointers, and anything else is taken as part of
            // the name.
            if (int.TryParse(split[i], out myPtr))
            {
                if (myPtr != 0)
                    memberIds.Add(myPtr);
            }
            else
            {
                if (string.IsNullOrEmpty(text))
                    text = split[i];
                else
                    text = text + "," + split[i];
            }
        }

        name = DecodeString(text);
        // An empty name falls back to the sequence number, formatted with the invariant culture.
        if (string.IsNullOrEmpty(name))
            name = SequenceNumber.ToString(System.Globalization.CultureInfo.InvariantCulture);


        if (memberIds.Count > 0)
        {
            // The first kept integer is the count field that follows the name, so it is dropped
            // before the pointers are resolved.
            memberIds.RemoveAt(0);
            foreach (int id in memberIds)
            {
                ResolveReference(id, igesEntities);
            }
        }
    }
    #endregion
}
