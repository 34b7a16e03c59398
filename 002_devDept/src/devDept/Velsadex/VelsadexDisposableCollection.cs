/*
 * Keeps an ordered list of disposable items and disposes an item as it leaves the list, first
 * making the attached ViewportLayout's render context current. Additions pass through the
 * OnItemAdding and OnRangeAdding hooks, empty here, before reaching baseList. With no layout
 * attached, removals only drop items.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using devDept.Velsadex.Entities;

namespace devDept.Velsadex
{
	/// <summary>
	/// Defines a simple generic <b>collection</b> base class for Velsadex collections.
	/// </summary>
	/// <typeparam name="T">Specifies the type of elements in the collection.</typeparam>
	[Serializable]
	public class VelsadexDisposableCollection<T> : VelsadexCollection<T> where T : IDisposable
	{
		internal VelsadexDisposableCollection() { }

		/// <summary>
		/// Excluded from serialization, so a deserialized collection disposes nothing on removal
		/// until SetViewportLayout attaches a layout again.
		/// </summary>
		[NonSerialized]
		protected internal ViewportLayout viewportLayout;

		internal virtual void SetViewportLayout(ViewportLayout viewportLayout)
		{
			this.viewportLayout = viewportLayout;
		}

		#region Public methods

		public override T this[Int32 index]
		{
			get { return (T)baseList[index]; }
			// The hook runs before the old item is disposed, so a hook that throws leaves the slot
			// untouched; the replaced item is disposed even with no layout.
			set
			{
				OnItemAdding(value);
				baseList[index].Dispose();
				baseList[index] = value;
			}
		}

		internal virtual void OnItemAdding(T item)
		{

		}

		public override void Add(T item)
		{
			OnItemAdding(item);
			baseList.Add(item);
		}

		public override void AddRange(IEnumerable<T> collection)
		{
			OnRangeAdding(collection);
			baseList.AddRange(collection);
		}

		internal virtual void OnRangeAdding(IEnumerable<T> collection)
		{

		}

		public override void Insert(Int32 index, T item)
		{
			OnItemAdding(item);
			baseList.Insert(index, item);
		}

		public override void InsertRange(Int32 index, IEnumerable<T> collection)
		{
			OnRangeAdding(collection);
			baseList.InsertRange(index, collection);
		}

		/// <summary>
		/// Disposes only when the item is actually in the list; the returned flag comes from
		/// baseList.Remove.
		/// </summary>
		public override bool Remove(T item)
		{
			if (viewportLayout != null && baseList.Contains(item))
			{
				viewportLayout.renderContext.MakeCurrent();
				item.Dispose();
			}
			
			return baseList.Remove(item);
		}

		public override void RemoveAt(Int32 index)
		{
			T item = baseList[index];
			if (viewportLayout != null && viewportLayout.renderContext != null)
			{
				viewportLayout.renderContext.MakeCurrent();
				item.Dispose();
			}
			baseList.RemoveAt(index);
		}

		public override void RemoveRange(Int32 index, Int32 count)
		{
			if (viewportLayout != null)
			{
				viewportLayout.renderContext.MakeCurrent();
				// Disposes items index through index + count - 1; for example, index 2 and count 3
				// dispose items 2, 3 and 4.
				for (int i = index; i < index + count; i++)
					baseList[i].Dispose();
			}
			
			baseList.RemoveRange(index, count);
		}

		public override void Clear()
		{
			if (viewportLayout != null && viewportLayout.HasValidContext())
			{
				viewportLayout.renderContext.MakeCurrent();
				DisposeAll();
			}

			baseList.Clear();
		}

		#endregion

		/// <summary>
		/// Disposes without removing, so the items stay in baseList.
		/// </summary>
		internal void DisposeAll()
		{
			if (viewportLayout != null)
				foreach (T o in baseList)
					o.Dispose();
		}
	}
}
