using System;
using devDept.Velsadex.Entities;
namespace devDept.Velsadex.Translators
{
    internal sealed class PointSorter
    {
        // Array to sort
        private ComponentBase[] items;
        public PointSorter()
        {
        }

        // For random number generator
        private static System.Random random = new System.Random(57113);
        /// <summary>
        /// Sorts in place, ascending by GetX and then by GetY for ties; an empty array gives Sort(0,
        /// -1), which returns at once.
        /// </summary>
        public void Sort(ComponentBase[] array)
        {
            items = array;
            Sort(0, array.Length - 1);
        }

        // Sorts the array between indices low and high (inclusive) using Quicksort algorithm
        private void Sort(int low, int high)
        {
            // Values in base case will be sorted with straight insertion
            const int insertionThreshold = 32;
            int i;
            int j;
            int first = low;
            int last = high;
            // Number of elements to sort
            int count = high - low + 1;
            if (count < insertionThreshold)
            {
                // Straight insertion sort
                for (j = low + 1; j <= high; j++)
                {
                    ComponentBase current = items[j];
                    for (i = j - 1; (i >= low) && ((items[i].GetX() > current.GetX()) || ((items[i].GetX() == current.GetX()) && (items[i].GetY() > current.GetY()))); i--)
                    {
                        items[i + 1] = items[i];
                    }

                    items[i + 1] = current;
                }

                return;
            }

            // Pick a random index in the array to use as partitioning element
            int pivotIndex = random.Next(low, high);
            double pivotPrimary = items[pivotIndex].GetX();
            double pivotSecondary = items[pivotIndex].GetY();
            // Indices that will be used to scan through the array
            --low;
            ++high;
            while (low < high)
            {
                do
                {
                    low++;
                }
                while (low <= high && (items[low].GetX() < pivotPrimary || items[low].GetX() == pivotPrimary && items[low].GetY() < pivotSecondary));

                do
                {
                    high--;
                }
                while (low <= high && (items[high].GetX() > pivotPrimary || items[high].GetX() == pivotPrimary && items[high].GetY() > pivotSecondary));

                if (low < high)
                {
                    var swap = items[low];
                    items[low] = items[high];
                    items[high] = swap;
                }
            }

            // Hoare-style split: the left part ends at low and the right part starts at high + 1.
            if (low > first)
            {
                Sort(first, low);
            }

            if (last > high + 1)
            {
                Sort(high + 1, last);
            }
        }
    }
}
