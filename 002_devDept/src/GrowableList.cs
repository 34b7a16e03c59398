/*
 * Array-backed list that allocates 32 slots on first use and doubles them when full; Add and
 * AddLast both append, Pop removes from the end, and Clear only resets Count.
 */
using System;

class GrowableList<T0>
{
    private T0[] items;
    private int capacity;
    public int Count;

    #region Constructors
    public GrowableList()
    {
    }
    #endregion

    #region Properties
    [System.Runtime.CompilerServices.IndexerName("Item")]
    public T0 this[int i]
    {
        get { return items[i]; }
        set { items[i] = value; }
    }
    #endregion

    #region Methods

    private void Grow()
    {
        if (capacity == 0)
        {
            capacity = 32;
            items = new T0[32];
            return;
        }
        T0[] larger = new T0[capacity * 2];
        Array.Copy(items, larger, capacity);

        capacity = 2 * capacity;
        items = larger;
    }

    public void Add(T0 item)
    {
        if (Count + 1 > capacity)
            Grow();
        items[Count++] = item;
    }

    public void AddLast(T0 item)
    {
        if (Count + 1 > capacity)
            Grow();
        items[Count++] = item;
    }

    public T0 Pop()
    {
        // Callers must ensure Count is above zero before popping.
        return items[--Count];
    }

    public void Clear()
    {
        // Stored references stay in the array until later appends overwrite them.
        Count = 0;
    }
    #endregion
}
