/*
 * Maps names, compared with the comparer given at construction, to disposable values, and disposes
 * a value when it is replaced through the indexer, removed or cleared. When the attached layout
 * has a valid context, that context is made current before Remove and Clear dispose.
 */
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
	[Serializable]
	public class VelsadexDisposableDictionary<T> : Dictionary<string, T> where T : IDisposable
	{
		#region Constructor

		internal VelsadexDisposableDictionary(ViewportLayout viewportLayout, StringComparer comparer)
			: base(comparer)
		{
			this.viewportLayout = viewportLayout;
		}

		protected VelsadexDisposableDictionary(SerializationInfo info, StreamingContext context) : base(info, context) { }

		#endregion

		[NonSerialized] protected ViewportLayout viewportLayout;

		public virtual T this[String name]
		{
			get { return base[name]; }
			set
			{
				T item;
				// Only an existing entry is disposed; a new name just adds the value.
				if(TryGetValue(name, out item))
					item.Dispose();
				
				base[name] = value;
				
			}
		}

		internal void SetViewportLayout(ViewportLayout viewportLayout)
		{
			this.viewportLayout = viewportLayout;
		}


		#region Public methods

		public bool Remove(String name)
		{
			if (viewportLayout != null && viewportLayout.HasValidContext())
				viewportLayout.renderContext.MakeCurrent();

			T item;
			if(TryGetValue(name, out item))
				item.Dispose();

			return base.Remove(name);
		}

		/// <summary>
		/// Removes the entry without disposing its value, so the value stays usable by the caller.
		/// </summary>
		internal void RemoveByKey(String name)
		{
			base.Remove(name);
		}

		public new void Clear()
		{
			if (viewportLayout != null && ViewportLayout.IsContextValid(viewportLayout.renderContext))
				viewportLayout.renderContext.MakeCurrent();

			foreach (KeyValuePair<String, T> kvp in this)
				kvp.Value.Dispose();

			base.Clear();
		}

		#endregion

		/// <summary>
		/// Disposes every value but keeps the entries, unlike Clear.
		/// </summary>
		internal void DisposeValues()
		{
			foreach (KeyValuePair<String, T> kvp in this)
				kvp.Value.Dispose();
		}
	}
}
