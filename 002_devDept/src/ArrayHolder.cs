/// <summary>
/// Plain holder of four parallel arrays; T1 is the deriving type itself, so children are the same
/// kind of holder.
/// </summary>
internal abstract class ArrayHolder<T0, T1> where T0 : IDoubleSource where T1 : ArrayHolder<T0, T1>
{
 protected ArrayHolder()
 {
 }
 public T1[] GetChildren()
 {
  return children;
 }
 /// <summary>
 /// Arrays are stored by reference with no length checks; callers keep the four arrays consistent.
 /// </summary>
 public void SetChildren(T1[] value)
 {
  children = value;
 }
 public T0[] GetKeys()
 {
  return keys;
 }
 public void SetKeys(T0[] value)
 {
  keys = value;
 }
 public double[] GetWeights()
 {
  return weights;
 }
 public void SetWeights(double[] value)
 {
  weights = value;
 }
 public int[] GetCounts()
 {
  return counts;
 }
 public void SetCounts(int[] value)
 {
  counts = value;
 }
 private T1[] children;
 private T0[] keys;
 private double[] weights;
 private int[] counts;
}
