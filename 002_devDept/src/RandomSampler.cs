using System;
using System.Collections.Generic;
using System.Linq;

/// <summary>
/// Continuous Random Sample.
/// 
/// Selects a number of keys such that:
/// 1) The number of steps is the smallest one with 11 * steps^3 &gt;= number of items.
/// 2) One random key per step.
/// </summary>
internal sealed class RandomSampler
{
    /// <summary>
    /// Number of steps, that is of sample points.
    /// </summary>
    private int steps = 1;

    /// <summary>
    /// Generator of random numbers.
    /// </summary>
    private readonly Random random;

    /// <summary>
    /// Number of model items.
    /// </summary>
    private int itemCount;

    /// <summary>
    /// Array of keys to the model items. Good for fast random access.
    /// </summary>
    private int[] keys;

    /// <summary>
    /// The fixed seed makes the sequence of samples repeat from run to run.
    /// </summary>
    public RandomSampler()
    {
        random = new Random(110503);
    }

    /// <summary>
    /// Resets sampling.
    /// </summary>
    public void Reset()
    {
        steps = 1;
        itemCount = 0;
    }

    /// <summary>
    /// Initializes the sample. Must be called before calling <see cref="Sample"/>.
    /// </summary>
    public void Refresh(Model a)
    {
        Refresh(a, false);
    }

    /// <summary>
    /// Initializes the sample. Must be called before calling <see cref="Sample"/>.
    /// </summary>
    public void Refresh(Model a, bool b)
    {
        int c = a.fnm.Count;
        // Keys are rebuilt only when the item count changes or a rebuild is forced, so a removal
        // balanced by an addition leaves stale keys until Sample finds one missing.
        if (this.itemCount != c || b)
        {
            this.itemCount = c;
            // Steps are recomputed from 1 on each rebuild. With 1000 items: 11*4^3
            // = 704 < 1000, 11*5^3 = 1375, so 5 steps.
            this.steps = 1;
            while (11 * this.steps * this.steps * this.steps < c)
            {
                this.steps++;
            }
            this.keys = a.fnm.Keys.ToArray();
        }
    }

    /// <summary>
    /// Returns an array of keys selected according to the algorithm described in <see cref="RandomSampler"/>.
    /// </summary>
    /// <param name="a">The model to sample.</param>
    public int[] Sample(Model a)
    {
        var result = new System.Collections.Generic.List<int>(steps);

        // With 1000 items and 5 steps each stratum holds 200 keys. The upper bound of Random.Next
        // is exclusive, so the last key of each stratum is never picked.
        var stepSize = itemCount / steps;
        for (var step = 0; step < steps; step++)
        {
            var index = random.Next(step * stepSize, (step + 1) * stepSize - 1);
            // A key that has left the model forces a rebuild, and the same step is drawn again.
            if (!a.fnm.ContainsKey(keys[index]))
            {
                Refresh(a, true);
                step--;
            }
            else
            {
                result.Add(keys[index]);
            }
        }
        return result.ToArray();
    }
}
