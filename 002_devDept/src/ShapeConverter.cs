/*
 * Interprets the command list of a ShapeSymbol as pen moves from an origin, and emits Line, Arc or
 * LinearPath entities for the moves made while the pen is down. Every offset is multiplied by a
 * running scale factor and by height. The current point can be pushed onto and popped from a
 * stack, and sub-shapes are drawn by a recursive call that continues from the current point. The
 * method returns the entities, the final pen position and a bounding box built from the curves'
 * endpoints.
 */
using devDept.Velsadex;
using devDept.Velsadex.Entities;
using devDept.Geometry;
using System;
using System.Collections.Generic;

internal sealed class ShapeConverter
{
	public ShapeConverter()
	{
	}

	public static void ConvertShapeToEntities(ShapeSymbol symbol, Point3D origin, double height, out IEnumerable<Entity> entities, out double endX, out double endY, out Point2D min, out Point2D max)
	{
		double x = origin.X;
		double y = origin.Y;
		double nextX = x;
		double nextY = y;
		bool penDown = true;
		// VerticalOnly sets this flag so that the command directly after it is passed over with no
		// effect.
		bool skipNext = false;
		// MultiplyScale and DivideScale change this factor. Starting at 1, multiplying by 2 and
		// then dividing by 3 leaves 0.667.
		double factor = 1.0;
		max = new Point2D(0.0, 0.0);
		min = new Point2D(0.0, 0.0);
		Stack<Point3D> stack = new Stack<Point3D>();
		List<Entity> list = new List<Entity>();
		foreach (IndexedEntityBase command in symbol.klz())
		{
			if (!skipNext)
			{
				abk data = command as abk;
				switch (command.eaa())
				{
				case oh.VerticalOnly:
					skipNext = true;
					break;
				case oh.PenDown:
					penDown = true;
					break;
				case oh.PenUp:
					penDown = false;
					break;
				case oh.PushPosition:
					stack.Push(new Point3D(x, y));
					break;
				case oh.PopPosition:
				{
					Point2D position = stack.Pop();
					x = position.X;
					y = position.Y;
					break;
				}
				case oh.MultiplyScale:
					factor *= data.frp()[0];
					break;
				case oh.DivideScale:
					factor /= data.frp()[0];
					break;
				case oh.Displacement:
					// For an offset of (3, -2) with factor 1 and height 0.5, the pen moves by
					// (1.5, -1).
					nextX = x + data.frp()[0] * factor * height;
					nextY = y + data.frp()[1] * factor * height;
					if (penDown)
					{
						list.Add(new Line(x, y, nextX, nextY));
					}
					x = nextX;
					y = nextY;
					break;
				case oh.MultipleDisplacements:
				{
					int count = data.frp().Length;
					// Values are read as X/Y pairs, so an odd count indexes past the end and
					// throws.
					for (int i = 0; i < count; i += 2)
					{
						nextX = x + data.frp()[i] * factor * height;
						nextY = y + data.frp()[i + 1] * factor * height;
						if (penDown)
						{
							list.Add(new Line(x, y, nextX, nextY));
						}
						x = nextX;
						y = nextY;
					}
					break;
				}
				case oh.Vector:
				{
					IndexPair vector = (IndexPair)command;
					// The first index picks a direction from DirectionX/DirectionY and the second
					// index is the length; direction 4 with length 5 moves the pen by (0,
					// 5)·factor·height.
					nextX = x + vector.GetSecondIndex() * DirectionX[vector.GetFirstIndex()] * factor * height;
					nextY = y + vector.GetSecondIndex() * DirectionY[vector.GetFirstIndex()] * factor * height;
					if (penDown)
					{
						list.Add(new Line(x, y, nextX, nextY));
					}
					x = nextX;
					y = nextY;
					break;
				}
				case oh.BulgeArc:
				{
					nextX = x + data.frp()[0] * factor * height;
					nextY = y + data.frp()[1] * factor * height;
					// The bulge is scaled by 127. The arc's middle point sits bulge·|chord|/2 away
					// from the chord midpoint along chord × Z, which is the chord turned clockwise
					// by 90°, so bulge 127 gives a half circle.
					double bulge = data.frp()[2] / 127.0;
					Vector3D chord = new Vector3D(nextX - x, nextY - y);
					Vector3D normal = Vector3D.Cross(chord, Vector3D.AxisZ);
					if (penDown)
					{
						Point3D start = new Point3D(x, y);
						try
						{
							Arc arc = new Arc(start, start + chord / 2.0 + normal * bulge / 2.0, new Point3D(nextX, nextY), false);
							list.Add(arc);
						}
						catch (Exception)
						{
							list.Add(new LinearPath(new Point3D[]
							{
								start,
								start + chord / 2.0 + normal * bulge / 2.0,
								new Point3D(nextX, nextY)
							}));
						}
					}
					x = nextX;
					y = nextY;
					break;
				}
				case oh.MultipleBulgeArcs:
				{
					int count = data.frp().Length;
					for (int j = 0; j < count; j += 3)
					{
						nextX = x + data.frp()[j] * factor * height;
						nextY = y + data.frp()[j + 1] * factor * height;
						double bulge = data.frp()[j + 2] / 127.0;
						Vector3D chord = new Vector3D(nextX - x, nextY - y);
						Vector3D normal = Vector3D.Cross(chord, Vector3D.AxisZ);
						if (penDown)
						{
							Point3D start = new Point3D(x, y);
							try
							{
								Arc arc = new Arc(start, start + chord / 2.0 + normal * bulge / 2.0, new Point3D(nextX, nextY), false);
								list.Add(arc);
							}
							catch (Exception)
							{
								LinearPath linearPath = new LinearPath(new Point3D[]
								{
									start,
									start + chord / 2.0 + normal * bulge / 2.0,
									new Point3D(nextX, nextY)
								});
								list.Add(linearPath);
							}
						}
						x = nextX;
						y = nextY;
					}
					break;
				}
				case oh.OctantArc:
				{
					int spec = data.frp()[1];
					// The sign of spec sets the turning direction, bits 4–6 give the start octant
					// and the low four bits give the octant count, where a count of 0 means a full
					// circle. For spec 36: start octant 2 (90°), 4 octants, end angle 270°.
					int direction = spec < 0 ? -1 : 1;
					byte startOctant = (byte)((spec & 112) >> 4);
					byte octantCount = (byte)(spec & 15);
					double startAngle = Utility.DegToRad(45 * startOctant);
					int octants = octantCount;
					double span = Utility.DegToRad(45 * octants);
					if (span == 0.0)
					{
						span = 2.0 * Math.PI;
					}
					double endAngle = startAngle + span * direction;
					double radius = data.frp()[0] * factor * height;
					// The centre is placed so that the arc starts at the current pen point, and
					// the pen moves to the arc's end even when nothing is drawn.
					Arc arc = new Arc(new Point3D(x - Math.Cos(startAngle) * radius, y - Math.Sin(startAngle) * radius, 0.0), radius, startAngle, endAngle);
					if (penDown)
					{
						list.Add(arc);
					}
					x = arc.EndPoint.X;
					y = arc.EndPoint.Y;
					break;
				}
				case oh.SubShape:
				{
					ShapeSymbol subShape;
					symbol.kly().klo().TryGetValue((char)data.frp()[0], out subShape);
					if (subShape != null)
					{
						IEnumerable<Entity> subEntities;
						// The sub-shape starts with its own factor of 1 and pen down, shares
						// height, and writes its end point back into x and y; a character code
						// with no entry adds nothing.
						ConvertShapeToEntities(subShape, new Point3D(x, y), height, out subEntities, out x, out y, out min, out max);
						list.AddRange(subEntities);
					}
					break;
				}
				case oh.FractionalArc:
				{
					double startOffset = data.frp()[0];
					double endOffset = data.frp()[1];
					double radiusHigh = data.frp()[2];
					// The radius is a low value plus 256 times a high value, and the offsets are
					// in steps of 45/256 = 0.17578125°. For start octant 0, 2 octants and
					// endOffset 128, one octant is dropped, so the end angle is 45° + 22.5° =
					// 67.5°.
					double radius = (data.frp()[3] + 256.0 * radiusHigh) * factor * height;
					int spec = data.frp()[4];
					int direction = spec < 0 ? -1 : 1;
					byte startOctant = (byte)((spec & 112) >> 4);
					byte octantCount = (byte)(spec & 15);
					double startAngle = 45.0 * startOctant;
					int octants = octantCount;
					if (endOffset != 0.0)
					{
						octants--;
					}
					double endAngle = startAngle + direction * octants * 45;
					startAngle = Utility.DegToRad(startOffset * 0.17578125 + startAngle);
					endAngle = Utility.DegToRad(endOffset * 0.17578125 + endAngle);
					Arc arc = new Arc(new Point3D(x - Math.Cos(startAngle) * radius, y - Math.Sin(startAngle) * radius, 0.0), radius, startAngle, endAngle);
					if (penDown)
					{
						list.Add(arc);
					}
					x = arc.EndPoint.X;
					y = arc.EndPoint.Y;
					break;
				}
				default:
					throw new NotSupportedException();
				}
			}
			else
			{
				skipNext = false;
			}
		}
		entities = list;
		// This returns the final pen position, including an arc end or popped position. It
		// equals the origin if nothing moved.
		endX = x;
		endY = y;
		// The box uses only each curve's start and end points; with no curves, min is (0, 0) and
		// max is the final pen point.
		if (list.Count > 0)
		{
			Point2D startPoint = ((ICurve)list[0]).StartPoint;
			Point2D endPoint = ((ICurve)list[0]).EndPoint;
			min = new Point2D(Math.Min(startPoint.X, endPoint.X), Math.Min(startPoint.Y, endPoint.Y));
			max = new Point2D(Math.Max(startPoint.X, endPoint.X), Math.Max(startPoint.Y, endPoint.Y));
			for (int k = 1; k < list.Count; k++)
			{
				startPoint = ((ICurve)list[k]).StartPoint;
				endPoint = ((ICurve)list[k]).EndPoint;
				if (startPoint.X > max.X)
				{
					max.X = startPoint.X;
				}
				if (startPoint.Y > max.Y)
				{
					max.Y = startPoint.Y;
				}
				if (startPoint.X < min.X)
				{
					min.X = startPoint.X;
				}
				if (startPoint.Y < min.Y)
				{
					min.Y = startPoint.Y;
				}
				if (endPoint.X > max.X)
				{
					max.X = endPoint.X;
				}
				if (endPoint.Y > max.Y)
				{
					max.Y = endPoint.Y;
				}
				if (endPoint.X < min.X)
				{
					min.X = endPoint.X;
				}
				if (endPoint.Y < min.Y)
				{
					min.Y = endPoint.Y;
				}
			}
			return;
		}
		min = new Point2D(0.0, 0.0);
		max = new Point2D(x, y);
	}

	private static readonly double[] DirectionX = new double[]
	{
		1.0,
		1.0,
		1.0,
		0.5,
		0.0,
		-0.5,
		-1.0,
		-1.0,
		-1.0,
		-1.0,
		-1.0,
		-0.5,
		0.0,
		0.5,
		1.0,
		1.0
	};

	private static readonly double[] DirectionY = new double[]
	{
		0.0,
		0.5,
		1.0,
		1.0,
		1.0,
		1.0,
		1.0,
		0.5,
		0.0,
		-0.5,
		-1.0,
		-1.0,
		-1.0,
		-1.0,
		-1.0,
		-0.5
	};
}
