using devDept.Velsadex.Entities;
using System;
using System.Collections.Generic;
using System.Runtime.Serialization;

namespace devDept.Velsadex
{
	/// <summary>
	/// Defines a simple generic <b>dictionary</b> base class for Velsadex collections.
	/// </summary>
	/// <typeparam name="T">Specifies the type of elements in the dictionary.</typeparam>
	public abstract class VelsadexDictionary<T> : Dictionary<string, T> where T : class
	{
		#region Constructor

		protected VelsadexDictionary(Int32 capacity)
			: base(capacity) { }
		protected VelsadexDictionary() { }
		protected VelsadexDictionary(IEqualityComparer<string> comparer)
			: base(comparer) { }
		protected VelsadexDictionary(IDictionary<string, T> dictionary, IEqualityComparer<String> comparer)
			: base(dictionary, comparer) { }
		protected VelsadexDictionary(int capacity, IEqualityComparer<string> comparer)
			: base(capacity, comparer) { }
		public VelsadexDictionary(SerializationInfo info, StreamingContext context) : base(info, context) { }

		#endregion


		/// <summary>
		/// Not serialized, so it must be set again after deserialization before Remove can check
		/// entity use.
		/// </summary>
		[NonSerialized] internal ViewportLayout viewportLayout;


		#region Public methods

		/// <summary>
		/// Removes the element with the specified name from the dictionary.
		/// </summary>
		/// <param name="name">The name of the element to remove.</param>
		/// <returns>True will be returned upon success.</returns>
		/// <exception cref="VelsadexException">Thrown if element is "Default" or it is still referenced to an existing entity.</exception>
		public bool Remove(String name)
		{
			// if doesn't exist
			if (!ContainsKey(name))
				return false;

			// cannot remove "Default"
			if (AreEqualStrings(name, "Default"))
				throw new VelsadexException("You cannot remove \"Default\" element");

			// cannot remove if some entities use it
			if (ContainsKey(name))
			{
				// Looking for entities with the elements
				if (AreEntitiesWith(name))
					throw new VelsadexException("You cannot remove \"" + typeof(T) + "\n\"" + name +
						"\"\nbecause there are some entities that reference it.");
			}

			// Reached only when the name exists, is not "Default" and no entity refers to it.
			base.Remove(name);
			return true;
		}

		#endregion

		#region Protected methods

		protected bool AreEqualStrings(String s1, String s2)
		{
			// Names are compared ignoring case, so "default" is refused just as "Default" is.
			return String.Compare(s1, s2, StringComparison.OrdinalIgnoreCase) == 0;
		}

		/// <summary>
		/// Determines if one of the entities of the specified entity list uses the specified name.
		/// </summary>
		/// <param name="name">The name of the item in this dictionary.</param>
		/// <param name="entities">The entity list.</param>
		protected abstract bool AreEntitiesWith(string name, IList<Entity> entities);

		/// <summary>
		/// Searches the top-level entities, then every block, then the shared blocks, stopping at
		/// the first user; viewportLayout must be set or this fails.
		/// </summary>
		protected bool AreEntitiesWith(String name)
		{
			// Checking the top-level entities first lets a common case return early without
			// walking the blocks.
			if (AreEntitiesWith(name, viewportLayout.Entities))
				return true;

			foreach (KeyValuePair<String, Block> block in viewportLayout.Blocks)
				if (AreEntitiesWith(name, block.Value.Entities))
					return true;

			foreach (KeyValuePair<String, Block> block in viewportLayout.GetSharedBlocks())
				if (AreEntitiesWith(name, block.Value.Entities))
					return true;

			return false;
		}

		#endregion
	}
}
