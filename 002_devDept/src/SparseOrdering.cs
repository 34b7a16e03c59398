/*
 * Builds the node adjacency of a triangle mesh in compressed sparse row form with 1-based row
 * starts, so each node's row lists itself and the nodes joined to it by counted face edges, sorted
 * ascending. The constructor fills the row starts first, because the column pass reuses them as
 * write cursors. Both passes walk the faces with the same edge test, so each slot counted in the
 * first pass is filled by one entry in the second. The bandwidth of the resulting pattern can then
 * be measured.
 */
using System;

internal sealed class SparseOrdering
{
    private int nodeCount;
    private int entryCount;
    /// <summary>
    /// Row i occupies the 1-based positions rowStarts[i] to rowStarts[i+1]-1, so the array holds
    /// nodeCount+1 values.
    /// </summary>
    private int[] rowStarts;
    private int[] columnIndices;
    public SparseOrdering(Model model)
    {
        nodeCount = model.Nodes.Count;
        rowStarts = BuildRowStarts(model);
        // The last start is one past the final 1-based position, hence the minus one.
        entryCount = rowStarts[nodeCount] - 1;
        columnIndices = BuildColumnIndices(model, rowStarts);
    }
    public int[] GetRowStarts()
    {
        return rowStarts;
    }
    public int[] GetColumnIndices()
    {
        return columnIndices;
    }
    public int ComputeBandwidth()
    {
        int lower;
        lower = 0;
        int upper;
        upper = 0;
        for (int i = 0; i < nodeCount; ++i)
        {
            for (int k = rowStarts[i]; k <= rowStarts[i + 1] - 1; ++k)
            {
                int j;
                // Positions are 1-based, hence k-1 when reading the 0-based array.
                j = columnIndices[k - 1];
                lower = Math.Max(lower, i - j);
                upper = Math.Max(upper, j - i);
            }
        }
        // Example: if node 0 is joined to node 2, the entries (0,2) and (2,0) give upper 2 and
        // lower 2, so the result is 2 + 1 + 2 = 5.
        return (lower + 1 + upper);
    }
    private int[] BuildRowStarts(Model model)
    {
        int[] starts;
        starts = new int[nodeCount + 1];
        // Each node starts with a count of one for its own diagonal entry.
        for (int i = 0; i < nodeCount; ++i)
            starts[i] = 1;
        foreach (ThreeSlotRecord item in model.Faces.Values)
        {
            int revision;
            revision = item.Revision;
            int first;
            first = item.Primaries[0].Index;
            int second;
            second = item.Primaries[1].Index;
            int third;
            third = item.Primaries[2].Index;
            int neighbour;
            neighbour = item.Links[2].Face.Revision;
            // An edge is taken by this face when the face across it has a negative Revision or a
            // larger one; the face across then skips it, so a shared edge between faces of
            // different revisions is counted once, for both endpoints.
            if (neighbour < 0 || revision < neighbour)
            {
                starts[first]++;
                starts[second]++;
            }
            neighbour = item.Links[0].Face.Revision;
            if (neighbour < 0 || revision < neighbour)
            {
                starts[second]++;
                starts[third]++;
            }
            neighbour = item.Links[1].Face.Revision;
            if (neighbour < 0 || revision < neighbour)
            {
                starts[third]++;
                starts[first]++;
            }
        }
        // Shifting the counts up one slot and summing turns them into 1-based starts: counts [2,2]
        // become [1,2,2] and then [1,3,5], giving four entries.
        for (int i = nodeCount; i >= 1; i -= 1)
        {
            starts[i] = starts[i - 1];
        }
        starts[0] = 1;
        for (int i = 1; i <= nodeCount; ++i)
        {
            starts[i] = starts[i - 1] + starts[i];
        }
        return starts;
    }
    private int[] BuildColumnIndices(Model model, int[] starts)
    {
        int code;
        int[] next;
        next = new int[nodeCount];
        // next holds the next free 1-based position of each row and begins at the row start.
        Array.Copy(starts, next, nodeCount);
        int[] indices;
        int neighbour, third, second, first, revision;
        int total = starts[nodeCount] - 1;
        indices = new int[total];
        for (code = 0; code < total; ++code)
            indices[code] = -1;
        // The first entry of every row is the node itself.
        for (code = 0; code < nodeCount; ++code)
        {
            indices[next[code] - 1] = code;
            next[code]++;
        }
        foreach (ThreeSlotRecord item in model.Faces.Values)
        {
            revision = item.Revision;
            first = item.Primaries[0].Index;
            second = item.Primaries[1].Index;
            third = item.Primaries[2].Index;
            neighbour = item.Links[2].Face.Revision;
            // Same edge test as BuildRowStarts; if the two differed, cursors would run into the
            // next row or leave slots at -1.
            if (neighbour < 0 || revision < neighbour)
            {
                indices[next[first] - 1] = second;
                next[first]++;
                indices[next[second] - 1] = first;
                next[second]++;
            }
            neighbour = item.Links[0].Face.Revision;
            if (neighbour < 0 || revision < neighbour)
            {
                indices[next[second] - 1] = third;
                next[second]++;
                indices[next[third] - 1] = second;
                next[third] += 1;
            }
            neighbour = item.Links[1].Face.Revision;
            if (neighbour < 0 || revision < neighbour)
            {
                indices[next[first] - 1] = third;
                next[first]++;
                indices[next[third] - 1] = first;
                next[third] += 1;
            }
        }
        for (code = 0; code < nodeCount; ++code)
        {
            int rowStart;
            rowStart = starts[code];
            int rowEnd;
            rowEnd = starts[code + 1] - 1;
            // Each row is sorted on its own; the offset turns the 1-based start into an array
            // index.
            HeapSort(indices, rowStart - 1, rowEnd + 1 - rowStart);
        }
        return indices;
    }
    /// <summary>
    /// Sifts down each inner node, from the last parent back to the root, making the count values
    /// from offset a max-heap.
    /// </summary>
    private void BuildHeap(int[] tbl, int offset, int count)
    {
        for (int node = count / 2 - 1; 0 <= node; --node)
        {
            int cur;
            cur = tbl[offset + node];
            int result;
            result = node;
            while (true)
            {
                int child;
                child = 2 * result + 1;
                if (count <= child)
                    break;
                if (child + 1 < count && tbl[offset + child] < tbl[offset + child + 1])
                    child++;
                // Stops when the saved value is not smaller than the larger child, then writes it
                // into the hole left behind.
                if (cur >= tbl[offset + child])
                    break;
                tbl[offset + result] = tbl[offset + child];
                result = child;
            }
            tbl[offset + result] = cur;
        }
    }
    /// <summary>
    /// Each round rebuilds the heap over the unsorted prefix and swaps its maximum to the end of
    /// that prefix, leaving the range ascending; counts of 0 or 1 are left as they are.
    /// </summary>
    private void HeapSort(int[] tbl, int offset, int count)
    {
        if (count > 1)
        {
            BuildHeap(tbl, offset, count);
            int code;
            code = tbl[offset];
            tbl[offset] = tbl[offset + count - 1];
            tbl[offset + count - 1] = code;
            // The loop ends at a prefix of two, whose swap puts the first two values in order.
            for (int idx = count - 1; 2 <= idx; idx--)
            {
                BuildHeap(tbl, offset, idx);
                code = tbl[offset];
                tbl[offset] = tbl[offset + idx - 1];
                tbl[offset + idx - 1] = code;
            }
        }
    }
}
