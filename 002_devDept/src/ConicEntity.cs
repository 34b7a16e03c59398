/*
 * Represents a planar conic given by the coefficients of A·x² + B·xy + C·y² + D·x + E·y + F = 0,
 * with a start point and an end point, read from and written to parameter text. ClassifyConic
 * decides the kind of conic from the coefficients, and both the first constructor and BuildEntity
 * branch on that result. BuildEntity turns an ellipse into an EllipticalArc, or into an Arc when a
 * circle is wanted. It turns the other recognised kinds into a Line between the endpoints, then
 * applies a placement transform when one is referenced.
 */
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Geometry;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;

internal sealed partial class ConicEntity : ss
{
	/// <summary>
	/// Sets esa to 1, 2 or 3 for an ellipse, hyperbola or parabola; an Unknown classification
	/// leaves esa unassigned here.
	/// </summary>
	internal ConicEntity(double coefficientA, double coefficientB, double coefficientC, double coefficientD, double coefficientE, double coefficientF, double startX, double startY, double endX, double endY, double[,] transform, colorMethodType colorMethod, int colorNumber, Color color, bool flag) : base(transform, colorMethod, colorNumber, color)
	{
		this.coefficientA = coefficientA;
		this.coefficientB = coefficientB;
		this.coefficientC = coefficientC;
		this.coefficientD = coefficientD;
		this.coefficientE = coefficientE;
		this.coefficientF = coefficientF;
		this.startX = startX;
		this.startY = startY;
		this.endX = endX;
		this.endY = endY;
		this.eru = 104;
		this.erv = StringLookup.fiz(1484020660);
		switch (this.ClassifyConic())
		{
		case ConicEntity.xo.Ellipse:
			this.esa = 1;
			return;
		case ConicEntity.xo.Hyperbola:
			this.esa = 2;
			return;
		case ConicEntity.xo.Parabola:
			this.esa = 3;
			return;
		default:
			return;
		}
	}

	internal ConicEntity(int first, int second, int third, int fourth, bool firstFlag, bool secondFlag, int fifth) : base(first, second, third, fourth, firstFlag, secondFlag, fifth)
	{
	}

	internal override void ParseFields(string line, List<IgesEntity> entities)
	{
		// Element 0 is not read. Elements 1–6 are the coefficients A–F, 7 is the Z depth and 8–11
		// are the start and end X/Y, so the line needs at least 12 elements or the indexing
		// throws.
		string[] array = IgesEntity.SplitParameters(line);
		this.coefficientA = Utility.DoubleParse(array[1]);
		this.coefficientB = Utility.DoubleParse(array[2]);
		this.coefficientC = Utility.DoubleParse(array[3]);
		this.coefficientD = Utility.DoubleParse(array[4]);
		this.coefficientE = Utility.DoubleParse(array[5]);
		this.coefficientF = Utility.DoubleParse(array[6]);
		this.zDepth = Utility.DoubleParse(array[7]);
		this.startX = Utility.DoubleParse(array[8]);
		this.startY = Utility.DoubleParse(array[9]);
		this.endX = Utility.DoubleParse(array[10]);
		this.endY = Utility.DoubleParse(array[11]);
	}

	public override void WriteFields(Dictionary<string, int> map)
	{
		// The base fields come first, then the values in the order ParseFields reads them, with
		// ';' closing the last one.
		base.WriteFields(map);
		this.AddParameter(this.coefficientA, ',');
		this.AddParameter(this.coefficientB, ',');
		this.AddParameter(this.coefficientC, ',');
		this.AddParameter(this.coefficientD, ',');
		this.AddParameter(this.coefficientE, ',');
		this.AddParameter(this.coefficientF, ',');
		this.AddParameter(0.0, ',');
		this.AddParameter(this.startX, ',');
		this.AddParameter(this.startY, ',');
		this.AddParameter(this.endX, ',');
		this.AddParameter(this.endY, ';');
	}

	internal override Entity BuildEntity(List<IgesEntity> entities, Dictionary<string, Block> blocks, bool asCircle)
	{
		Entity result = null;
		switch (this.ClassifyConic())
		{
		case ConicEntity.xo.Ellipse:
		{
			// The radii use only A, C and F, so the ellipse sits at the origin with its axes along
			// X and Y. For A = C = 1 and F = -4 (x² + y² = 4), both radii are sqrt(4) = 2.
			double radiusX = Math.Sqrt(-this.coefficientF / this.coefficientA);
			double radiusY = Math.Sqrt(-this.coefficientF / this.coefficientC);
			double startAngle = Utility.ArcTanProblem(this.startX, this.startY);
			double endAngle = Utility.ArcTanProblem(this.endX, this.endY);
			Utility.FixEndAngle(startAngle, ref endAngle);
			// A radius at or below 1e-12, or an empty angular span, produces no entity, so
			// BuildEntity returns null.
			if (radiusX > 1E-12 && radiusY > 1E-12 && Math.Abs(endAngle - startAngle) > 1E-12)
			{
				EllipticalArc ellipticalArc = new EllipticalArc(new Point3D(0.0, 0.0, this.zDepth), radiusX, radiusY, startAngle, endAngle, true);
				result = ellipticalArc;
				// Equal radii, as in the x² + y² = 4 example, make IsCircle true, and with
				// asCircle set the curve is rebuilt as an Arc on the same plane and parameter
				// domain.
				if (asCircle && ellipticalArc.IsCircle)
				{
					result = new Arc(ellipticalArc.Plane, Point2D.Origin, ellipticalArc.RadiusX, ellipticalArc.Domain.Low, ellipticalArc.Domain.High);
				}
			}
			break;
		}
		// Hyperbolas and parabolas are not traced; only the chord between the endpoints at zDepth
		// is produced.
		case ConicEntity.xo.Hyperbola:
			result = new Line(this.startX, this.startY, this.zDepth, this.endX, this.endY, this.zDepth);
			break;
		case ConicEntity.xo.Parabola:
			result = new Line(this.startX, this.startY, this.zDepth, this.endX, this.endY, this.zDepth);
			break;
		}
		// When ers is not -1, the entry at ers / 2 must be a Placement or the cast throws; for ers
		// 14 the transform comes from entities[7].
		if (result != null && this.ers != -1)
		{
			Placement placement = (Placement)entities[this.ers / 2];
			result.TransformBy(placement.bqh());
		}
		return result;
	}

	public ConicEntity.xo ClassifyConic()
	{
		// Determinant of the full 3×3 conic matrix. For x² + y² - 4 = 0: det = 1·1·(-4) = -4,
		// minor = 1, trace = 2 and det·trace = -8 < 0, so the result is Ellipse.
		double determinant = MatrixMath.Determinant3(new double[,]
		{
			{
				this.coefficientA,
				this.coefficientB / 2.0,
				this.coefficientD / 2.0
			},
			{
				this.coefficientB / 2.0,
				this.coefficientC,
				this.coefficientE / 2.0
			},
			{
				this.coefficientD / 2.0,
				this.coefficientE / 2.0,
				this.coefficientF
			}
		});
		double minor = MatrixMath.Determinant2(new double[,]
		{
			{
				this.coefficientA,
				this.coefficientB / 2.0
			},
			{
				this.coefficientB / 2.0,
				this.coefficientC
			}
		});
		double trace = this.coefficientA + this.coefficientC;
		ConicEntity.xo result = ConicEntity.xo.Unknown;
		// A zero determinant fails all three tests and returns Unknown, as does a positive minor
		// with det·trace >= 0.
		if (minor > 0.0 && determinant * trace < 0.0)
		{
			result = ConicEntity.xo.Ellipse;
		}
		else if (minor < 0.0 && determinant != 0.0)
		{
			result = ConicEntity.xo.Hyperbola;
		}
		else if (minor == 0.0 && determinant != 0.0)
		{
			result = ConicEntity.xo.Parabola;
		}
		return result;
	}

	public override void WriteRecord(TextWriter writer, ref int line)
	{
		int colorIndex = 0;
		// colorIndex stays 0 unless dyj is set; then byLayer colour reads ery[1] and any other
		// colour method reads ery[0].
		if (this.dyj != null)
		{
			colorMethodType colorMethod = this.ColorMethod;
			if (colorMethod != colorMethodType.byLayer)
			{
				colorIndex = this.ery[0].esk();
			}
			else
			{
				colorIndex = this.ery[1].esk();
			}
		}
		this.esg(writer, this.erw, 0, 0, 0, colorIndex, 0, line, 0, 0);
		// Each record takes two lines, so the counter handed to the next WriteRecord call moves
		// forward by two.
		line += 2;
	}

	private double coefficientA;

	private double coefficientB;

	private double coefficientC;

	private double coefficientD;

	private double coefficientE;

	private double coefficientF;

	private double zDepth;

	private double startX;

	private double startY;

	private double endX;

	private double endY;
}
