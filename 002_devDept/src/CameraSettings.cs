/*
 * Holds the settings of a camera constraint: a tilt angle and a base angle that are checked and
 * turned into cached cosines and a threshold radius, plus flags for smoothing, inertia, animation
 * and axis behaviour. Recompute refreshes the derived values, and the angle setters call it only
 * while the constraint is active. The other setters store their values as given, apart from the
 * clamping in SetMode and SetThreshold's HasThreshold flag. One static flag is shared across all
 * instances.
 */
#pragma warning disable 0168
using System;
using devDept.Velsadex.Entities;
using devDept.Geometry;
using devDept.Velsadex.Multitouch;
using devDept.Velsadex.Multitouch.Manipulation;
using devDept.Velsadex.Multitouch.Win32Helper;


internal sealed class CameraSettings
{
    bool smoothing;
	bool active, invertY, inertial, clampingPitch, lockedAxis, animating;
	Func<EntityBase, double, bool> easingFunction;
	int mode;
	double tiltAngle, baseAngle;
	bool fullRotation = true;
    internal bool HasThreshold, IsFlagged;
    int pivotIndex = -1;
    internal double CosTilt, CosBase, ThresholdRadius;
	double threshold = -1;
	internal bool Enabled = true;
    static bool sharedFlag;

	/// <summary>
	/// With active false nothing is computed, so CosTilt, CosBase and ThresholdRadius stay zero and
	/// Enabled keeps its initial value of true.
	/// </summary>
	public CameraSettings(bool active = false, double dAngle = 20)
	{
		if (active)
		{
			this.active = true;
			this.tiltAngle = dAngle;
			this.Recompute();
		}
	}

    /// <summary>
    /// Sets active to true and turns it back off when an angle is rejected. The tilt must lie in 0
    /// to 60, and the base angle must be 0 or lie in 90 to 180. A rejected angle is reset to 0 and
    /// a warning is logged. Enabled is refreshed only here.
    /// </summary>
    void Recompute()
	{
		this.active = true;

		if (this.tiltAngle < 0 || this.tiltAngle > 60 )
		{
			this.tiltAngle = 0;
			this.active = false;
            Logger.GetInstance().Warn(StringLookup.Get(1484128004), StringLookup.Get(1484128042));
		}

        if ((this.baseAngle != 0 && this.baseAngle < 90 ) || this.baseAngle > 180)
        {
            this.baseAngle = 0;
            this.active = false;
            Logger.GetInstance().Warn(StringLookup.Get(1484128198), StringLookup.Get(1484128042));
        }

		this.Enabled = this.smoothing || this.active || this.inertial;

		this.CosTilt = Math.Cos(this.tiltAngle * Math.PI / 180);
		this.CosBase = Math.Cos(this.baseAngle * Math.PI / 180);
		// Zero tilt gives a cosine of exactly 1, which would divide by zero below. For a tilt of
		// 20, CosTilt is about 0.940 and the radius is 0.475 times about 5.67, roughly 2.69.
		// CosTilt is then squared to about 0.883.
		if (this.CosTilt == 1) this.ThresholdRadius = 0;
		else this.ThresholdRadius = .475 * Math.Sqrt((1 + this.CosTilt) / (1 - this.CosTilt));
		this.CosTilt *= this.CosTilt;
	}

	public static bool GetSharedFlag()
	{
        return sharedFlag;
	}

	public static void SetSharedFlag(bool e)
	{
        sharedFlag = e;
	}

	public bool IsActive()
	{
		return this.active;
	}

	public void SetActive(bool e)
	{
		this.active = e;
		if (this.active) this.Recompute();
	}

	public double GetTiltAngle()
	{
		return this.tiltAngle;
	}

	public void SetTiltAngle(double dAngle)
	{
		this.tiltAngle = dAngle;
		if (this.active) this.Recompute();
	}

	public double GetBaseAngle()
	{
		return this.baseAngle;
	}

	public void SetBaseAngle(double dConstraintAngle)
	{
		this.baseAngle = dConstraintAngle;
        if (this.active) this.Recompute();
	}

	public double GetThreshold()
	{
		return this.threshold;
	}

	/// <summary>
	/// Zero or below, including the default of -1, leaves HasThreshold false.
	/// </summary>
	public void SetThreshold(double value)
	{
		this.threshold = value;
        this.HasThreshold = value > 0;
	}

	public bool IsInvertY()
	{
		return this.invertY;
	}

	public void SetInvertY(bool b)
	{
		this.invertY = b;
	}

	public bool IsSmoothing()
	{
		return this.smoothing;
	}

	public void SetSmoothing(bool b)
	{
		this.smoothing = b;
	}

    public Func<EntityBase, double, bool> GetEasingFunction()
	{
		return this.easingFunction;
	}

	public void SetEasingFunction(Func<EntityBase,double,bool> function)
	{
		this.easingFunction = function;
	}

	public bool IsInertial()
	{
		return this.inertial;
	}

	public void SetInertial(bool b)
	{
		this.inertial = b;
	}

	public bool IsAnimating()
	{
		return this.animating;
	}

	public void SetAnimating(bool b)
	{
		this.animating = b;
	}

	public int GetMode()
	{
		return this.mode;
	}

	/// <summary>
	/// Values outside 0 to 2 fall back to 0.
	/// </summary>
	public void SetMode(int n)
	{
		this.mode = n;
		if (this.mode < 0 || this.mode > 2) this.mode = 0;
	}

	public int GetPivotIndex()
	{
		return this.pivotIndex;
	}

	public void SetPivotIndex(int n)
	{
		this.pivotIndex = n;
	}

	public bool IsFullRotation()
	{
        return this.fullRotation;
	}

	public void SetFullRotation(bool b)
	{
        this.fullRotation = b;
	}

	public bool IsLockedAxis()
	{
		return this.lockedAxis;
	}

	public void SetLockedAxis(bool b)
	{
		this.lockedAxis = b;
	}

	public bool IsClampingPitch()
	{
		return this.clampingPitch;
	}

	public void SetClampingPitch(bool b)
	{
		this.clampingPitch = b;
	}
}
#pragma warning restore 0168
