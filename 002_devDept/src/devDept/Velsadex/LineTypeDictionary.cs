using System;
using System.Collections.Generic;
using System.Runtime.Serialization;
using devDept.Velsadex.Entities;

namespace devDept.Velsadex {

    /// <inheritdoc />
    /// <summary>A custom implementation of a dictionary that stores LinePattern objects.
    /// Helps to maintain ("update") information about arrays (enumerators) over that dictionary instances 
    /// and the number of the dictionary items (entries). Overrides base methods.</summary>
    [Serializable]
    public class LineTypeDictionary : VelsadexDictionary<LinePattern>
    {
        /// <summary>
        /// Names are compared ignoring case, so "Dash" and "DASH" are the same key; the
        /// reserved-name check below upper-cases for the same reason.
        /// </summary>
        public LineTypeDictionary() : base(StringComparer.OrdinalIgnoreCase) { }
        internal LineTypeDictionary(Dictionary<string, LinePattern> dictionary) : base(dictionary, StringComparer.OrdinalIgnoreCase) { }
        internal LineTypeDictionary(int initialCapacity) : base(initialCapacity, StringComparer.OrdinalIgnoreCase) { }

        /// <summary>For internal use. Method used for serialization.</summary>
        protected LineTypeDictionary(SerializationInfo info, StreamingContext context) : base(info, context) { }

        /// <summary>Removes all items from dictionary and clears underlying dictionary.
        /// Recalculates total number of items.</summary>
        public virtual void Clear()
        {
            base.Clear();
        }

        /// <summary>Adds the specified key and value to the dictionary. 
        /// Recalculates total number of items.</summary>
        /// <param name="name">The key of the element to add.</param>
        /// <param name="pattern">The value of the element to add. The value can be <see langword="null"/>.</param>
        public void Add(string name, float[] pattern) {

            // Wraps the raw pattern array in a LinePattern and sends it through the checked Add,
            // so reserved names are rejected here too.
            LinePattern lp = new LinePattern(pattern, null);
            Add(name, lp);
        }

        /// <summary>Checks if the name is a reserved name not to be used for line pattern in the LineTypeDictionary.</summary>
        /// <param name="name">Name of the line pattern to check.</param>
        public static bool IsReservedName(string name) {
            // Throws on a null name. Uses the current culture's upper-casing, while the dictionary
            // keys compare ordinally.
            string nameUp = name.ToUpper();
            return nameUp == ResourceStrings.fiz(1484015371) || nameUp == ResourceStrings.fiz(1484015417) || nameUp == ResourceStrings.fiz(1484015407);
        }

        /// <summary>Adds the specified key and value to the LineTypeDictionary. Check if valid dictionary name (like others).
        /// Recalculates total number of items.</summary> 
        /// <param name="name">The key of the element to add.</param>
        /// <param name="pattern">The value of the element to add. The value can be <see langword="null"/>.</param>
        public void Add(string name, LinePattern pattern) 
        {
            // Reserved names are refused before anything is stored, so a failed call leaves the
            // dictionary unchanged.
            if (IsReservedName(name))
            {
                throw new VelsadexException(ResourceStrings.fiz(1484015582));
            }
            base.Add(name, pattern);
        }

        /// <summary>
        /// Reports whether any of the given entities still refers to this line type by name, using
        /// the base string comparison.
        /// </summary>
        protected override bool AreEntitiesWith(string name, IList<Entity> entities)
        {
            foreach (Entity item in entities)
            {
                if (AreEqualStrings(item.LineTypeName, name))
                    return true;
            }
            return false;
        }
    }
}
