/*
 * Wraps a parsed STEP record as an entity that collects linked child entities and picks up one
 * name/value property pair from the record's own children.
 */
using System.Collections.Generic;
using System.Collections;

using StepTranslator;

internal sealed class ChildContainer : StepEntity
{
    internal List<StepEntity> Children;
    private string propertyName;
    private string propertyValue;

    internal ChildContainer(StepRecord rec, Hashtable stepListHTable)
        : base(rec.asl, rec.ask, string.Empty, stepListHTable)
    {
        // Only the first child whose type key matches the looked-up string is used, and later
        // matches are ignored; if none matches, both property fields stay null.
        List<StepRecord> tmpList = rec.Children;
        StepRecord tmp_SKR_PROPERTY = null;
        for (int i = 0; i < tmpList.Count; i++)
        {
            StepRecord tmpRec = tmpList[i];
            if (tmpRec.ask == StringLookup.fiz(1484107186))
            {
                tmp_SKR_PROPERTY = tmpRec;
                break;
            }
        }
        if (tmp_SKR_PROPERTY != null)
        {
            propertyValue = tmp_SKR_PROPERTY.GetString(1);
            propertyName = tmp_SKR_PROPERTY.GetString(0);
        }
    }

    internal override void LinkReference(StepEntity connection)
    {
        if (Children == null)
        {
            // The list is created on first link, so it stays null until a reference is linked.
            Children = new List<StepEntity>();
        }

        Children.Add(connection);
    }
}
