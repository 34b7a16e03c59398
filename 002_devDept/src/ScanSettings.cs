/*
 * Holds scan parameters: a tolerance, a weight, an offset, a predicate over an EntityBase and a
 * double, an inverted flag and a maximum count. Each value is read and written through a
 * same-named method pair that stores it unchecked. Until set, the numbers are zero, the predicate
 * null and the flag false.
 */
using System;

public sealed class ScanSettings
{
	// Fields
	private double tolerance;
	private double weight;
	private double offset;
	/// <summary>
	/// Callback taking an entity and a double; null until a value is given through Predicate2.
	/// </summary>
	private Func<EntityBase, double, bool> predicate;
	private bool inverted;
	private int maxCount;

	// Methods
	public ScanSettings() {}
	public double Tolerance2()
	{
		return this.tolerance;
	}
	public void Tolerance2(double value)
	{
		this.tolerance = value;
	}
	public double Weight2()
	{
		return this.weight;
	}
	public void Weight2(double value)
	{
		this.weight = value;
	}
	public double Offset2()
	{
		return this.offset;
	}
	public void Offset2(double value)
	{
		this.offset = value;
	}
	public Func<EntityBase, double, bool> Predicate2()
	{
		return this.predicate;
	}
	public void Predicate2(Func<EntityBase, double, bool> value)
	{
		this.predicate = value;
	}
	public bool Inverted2()
	{
		return this.inverted;
	}
	public void Inverted2(bool value)
	{
		this.inverted = value;
	}
	public int MaxCount2()
	{
		return this.maxCount;
	}
	public void MaxCount2(int value)
	{
		this.maxCount = value;
	}
}
