using System;
using System.ComponentModel;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.Windows.Forms;
using System.Globalization;


namespace devDept.Velsadex
{
	#region ViewportLayout Class

	public partial class ViewportLayout : ViewportLayoutBase
	{
		// CORE - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 

		#region Methods
		#region Print

		void StartPrintWork(Size previewClientSize, bool preview = false, bool extents = false)
		{
			#region Checkviewport
			CheckViewports();
			#endregion // Checkviewport

			// Use a background thread to generate hidden lines view which can be quite slow on complex models
			HiddenLinesView view;

			// Preview renders to the preview client size. Printing ignores that size, so Print
			// passes an empty Size.
			if (preview) view = new HiddenLinesViewOnPaperPreview(new HiddenLinesViewSettings(Viewports[ActiveViewport], this, this.Entities.blockReferences, extents), previewClientSize);
			else view = new HiddenLinesViewOnPaper(new HiddenLinesViewSettings(Viewports[ActiveViewport], this, this.Entities.blockReferences, extents));
			
			StartWork(view);
		}

		/// <summary>
		/// Prints the current drawing. 
		/// </summary>
		public void Print(bool extents = false)
		{
			// An empty Size is passed because the size is only read for preview.
			StartPrintWork(new Size(), false, extents);
		}

		#region HandlePrintPage

		void HandlePrintPage(object sender, PrintPageEventArgs e)
		{
			#region Retrive the printer margins
			float printW;
			float printH;

			RectangleF marginBounds;

			// When the printer reports a printable area, real printing uses it directly. Preview
			// uses the margin bounds instead, adjusted for metric regions.
			if (printDocument.DefaultPageSettings.PrintableArea.Width > 0 &&
				printDocument.DefaultPageSettings.PrintableArea.Height > 0)
			{
				if (isPrinting)
				{
					marginBounds = printDocument.DefaultPageSettings.PrintableArea;
				}
				else
				{
					marginBounds = e.MarginBounds;

					if (RegionInfo.CurrentRegion.IsMetric)
					{
						ApplyPrintMargins(e, ref marginBounds);
					}
				}
			}
			else
			{
				// This fallback is used when the printable area is empty. If both the printable
				// area and the margin bounds are empty, the page cannot be laid out and this
				// throws.
				if (e.MarginBounds.Width > 0 &&
					e.MarginBounds.Height > 0)
				{
					marginBounds = e.MarginBounds;

					if (RegionInfo.CurrentRegion.IsMetric)
					{
						ApplyPrintMargins(e, ref marginBounds);
					}
				}
				else throw new VelsadexException(ResourceStrings.GetString(1484022505));
			}
			#endregion // Retrive the printer margins

			printW = marginBounds.Width;
			printH = marginBounds.Height;

			if (marginBounds.Width / marginBounds.Height < Viewports[ActiveViewport].Camera.AspectRatio)
			{
				printW -= marginBounds.Left;
				printH  = printW / (float)Viewports[ActiveViewport].Camera.AspectRatio;
			}
			else
			{
				printH -= marginBounds.Top;
				printW  = printH * (float)Viewports[ActiveViewport].Camera.AspectRatio;
			}

			int padding = 0;

			hiddenLinesView.PrintRect = new RectangleF (
				marginBounds.Left + padding, 
				marginBounds.Top + padding, 
				marginBounds.Width - 2 * padding, 
				marginBounds.Height - 2 * padding);

			// Every pen, visible and hidden, gets round caps before printing, so line ends and
			// dashes match on paper.
			hiddenLinesView.HdlViewSettings.PenEdge.SetLineCap(LineCap.Round, LineCap.Round, DashCap.Round);
			hiddenLinesView.HdlViewSettings.PenSilhouette.SetLineCap(LineCap.Round, LineCap.Round, DashCap.Round);
			hiddenLinesView.HdlViewSettings.PenWire.SetLineCap(LineCap.Round, LineCap.Round, DashCap.Round);

			hiddenLinesView.HdlViewSettings.PenHiddenEdge.SetLineCap(LineCap.Round, LineCap.Round, DashCap.Round);
			hiddenLinesView.HdlViewSettings.PenHiddenSilhouette.SetLineCap(LineCap.Round, LineCap.Round, DashCap.Round);
			hiddenLinesView.HdlViewSettings.PenHiddenWire.SetLineCap(LineCap.Round, LineCap.Round, DashCap.Round);

			hiddenLinesView.Print(e);
		}

		internal static void ApplyPrintMargins(PrintPageEventArgs e, ref RectangleF marginBounds)
		{
			// PrinterSettings.DefaultPageSettings property uses the user's current Windows preferences to determine whether the 
			// printer uses the US standard (imperial) measurement system or the metric measurement system
			Margins printMetricMargins = PrinterUnitConvert.Convert(e.PageSettings.Margins, PrinterUnit.TenthsOfAMillimeter, PrinterUnit.ThousandthsOfAnInch);
			marginBounds.X = printMetricMargins.Left / 10.0f;
			marginBounds.Y = printMetricMargins.Top / 10.0f;
			// Width and height are measured from the page edges minus the converted right and
			// bottom margins, not from the printer's own MarginBounds.
			marginBounds.Width = e.PageBounds.Right - (printMetricMargins.Right / 10.0f) - marginBounds.X;
			marginBounds.Height = e.PageBounds.Bottom - (printMetricMargins.Bottom / 10.0f) - marginBounds.Y;
		}

		#endregion // HandlePrintPage

		#endregion // Print
		#region CopyToClipboard
		
		/// <summary>
		/// Copies the current view into the clipboard.
		/// </summary>
		/// <param name="bitmapSize">Size of the copied image in pixels.</param>
		public void CopyToClipboardRaster(Size bitmapSize)
		{
            CopyToClipboardRaster(bitmapSize, true, true);
		}		

		/// <summary>
		/// Copies the current view into the clipboard.
		/// </summary>
		/// <param name="bitmapSize">Size of the copied image in pixels.</param>
		/// <param name="drawBackground">If true, draws the background of the viewport (e.g. gradient background or image background).</param>
		/// <param name="hdwAcceleration">If true, allows hardware-accelerated rendering, otherwise forces software rendering (only works with HHT rendering enginge).</param>
		public void CopyToClipboardRaster(Size bitmapSize, bool drawBackground, bool hdwAcceleration = true)
		{
            // A lineWeightFactor of 0 selects the default line weight derived from the bitmap
            // size.
            CopyToClipboardRaster(bitmapSize, 0, drawBackground, hdwAcceleration);
		}

        /// <summary>
        /// Copies the current view into the clipboard.
        /// </summary>
        /// <param name="bitmapSize">Size of the copied image in pixels.</param>
		/// <param name="lineWeightFactor">A zero value enable a default linewiehgt calculation that depends on the bitmapDimension. 
		/// A value greater than zero specifies a factor to use in place of the previous formula.</param>
        /// <param name="drawBackground">If true, draws the background of the viewport (e.g. gradient background or image background).</param>
        /// <param name="hdwAcceleration">If true, allows hardware-accelerated rendering, otherwise forces software rendering (only works with HHT rendering enginge).</param>
        public void CopyToClipboardRaster(Size bitmapSize, double lineWeightFactor, bool drawBackground, bool hdwAcceleration = true)
        {
            Bitmap bmp = RenderToBitmap(bitmapSize, lineWeightFactor, drawBackground, hdwAcceleration);
            Clipboard.SetImage(bmp);
			bmp.Dispose();
        }

		/// <summary>
		/// Copies the current view into the clipboard.
		/// </summary>		
		public void CopyToClipboardRaster()
		{
			// A scale of 1 renders at the viewport's own resolution.
			CopyToClipboardRaster(1.0f);
		}

		/// <summary>
		/// Copies the current view into the clipboard.
		/// </summary>		
		/// <param name="drawScale">Defines the output resolution relative to the viewport. Useful for high-resolution printing.</param>
		public void CopyToClipboardRaster(float drawScale)
		{
			// A lineWeightFactor of 0 selects the default line weight derived from drawScale.
			CopyToClipboardRaster(drawScale, 0.0);
		}

		/// <summary>
		/// Copies the current view into the clipboard.
		/// </summary>		
        /// <param name="drawScale">Defines the output resolution relative to the viewport. Useful for high-resolution printing.</param>
        /// <param name="lineWeightFactor">A zero value enable a default linewiehgt calculation that depends on the drawScale. 
        /// A value greater than zero specifies a factor to use in place of the previous formula.</param>
		public void CopyToClipboardRaster(float drawScale, double lineWeightFactor)
		{
			Viewports[ActiveViewport].CopyToClipboardRaster(drawScale, lineWeightFactor, true, true);
		}
        
		/// <summary>
		/// Copies the current view into the clipboard.
		/// </summary>
		/// <param name="fit">If true fits the zoom into the paper margins.</param>		
		public void CopyToClipboardVector(bool fit)
		{
			#region Checkviewport
			CheckViewports();
			#endregion // Checkviewport
						
			// Use a background thread to generate hidden lines view which can be quite slow on complex models
			Pen penVisEdge = new Pen(Color.Black, 3);                            
			Pen penHidEdge = new Pen(Color.Black, 1);                           
							
			Pen penVisWire = new Pen(Color.Black, 1);                            
						
			HiddenLinesViewOnClipboard copy = new HiddenLinesViewOnClipboard(new HiddenLinesViewSettings(Viewports[ActiveViewport], this, this.Entities.blockReferences, fit, penVisEdge, penHidEdge, penVisWire, false));
			StartWork(copy);
		}
		#endregion // CopyToClipboard
		#region MakeLoop

		/// <summary>
		/// Joins a list of adjacent <see cref="devDept.Velsadex.Entities.ICurve">curves</see> to build a closed loop. Eahc element is linear approximated.
		/// </summary>
		/// <param name="curveList">Collection of <see cref="devDept.Velsadex.Entities.ICurve">curves</see> to be connected to obtain a closed loop.</param>
		/// <param name="startIndex">Curve index from which constructing curve list.</param>
		/// <param name="chordalError">Maximum distance between the exact curve and the linearized curve.</param>
		/// <param name="reverse">A value indicating whether the points sequence must be reversed to select the opposite side of surface.</param>		
		public static devDept.Geometry.Point3D[] MakeLoop(IList<devDept.Velsadex.Entities.ICurve> curveList, int startIndex, double chordalError, bool reverse)
		{
			return MakeLoop(curveList, startIndex, chordalError, CurveSamplingMode.RegenApprox, reverse);
		}
		internal static devDept.Geometry.Point3D[] MakeLoop(IList<devDept.Velsadex.Entities.ICurve> curveList, int startIndex, double chordalError, CurveSamplingMode approxType, bool reverse)
		{
			devDept.Velsadex.Entities.ICurve[] sortedCurveList;
			if (approxType == CurveSamplingMode.RegenApprox)
				sortedCurveList = ChainCurves(curveList, startIndex);
			else
				sortedCurveList = ChainCurves(curveList, startIndex);

			List<devDept.Geometry.Point3D> vertexList = new List<devDept.Geometry.Point3D>();
			foreach(devDept.Velsadex.Entities.ICurve curve in sortedCurveList)
			{
				if (approxType == CurveSamplingMode.RegenApprox)
					vertexList.AddRange(GetCurvePoints(chordalError, curve));
				else
					vertexList.AddRange(GetCurvePointsByLength(chordalError, curve));
			}

			// Adding the first point to close the loop
			vertexList.Add(vertexList[0]);

			// The reverse runs after closing, so the repeated point stays at both ends and only
			// the winding changes.
			if (reverse) vertexList.Reverse();

			return vertexList.ToArray();
		}

		#endregion // MakeLoop
        #region MakeFace

		/// <summary>
		/// Given a set of logically correct vertices, this method generates the list of triangles that define the surface.
		/// The first point of outer loop needs to be replicated also as last point.
		/// </summary>
		/// <param name="pln">Plane to use to generate the surface.</param>
		/// <param name="outerLoop"></param>
		/// <param name="innerLoops"></param>
		/// <param name="vertexList"></param>
        public static devDept.Geometry.IndexTriangle[] MakeFace(devDept.Geometry.Plane pln, IList<int> outerLoop, IList<IList<int>> innerLoops, IList<devDept.Geometry.Point3D> vertexList)
        {
            // Creating a transformation from the specified plane to the xy plane. 
            // Allows the transformation of the vertices of the specified plane 
			// into a planar polygon referred to the xy reference.
			IList<IList<devDept.Geometry.Point2D>> loops2D;

			devDept.Geometry.Transformation toXY = new devDept.Geometry.Transformation();
			toXY.Rotation(pln.Origin, pln.AxisX, pln.AxisY, pln.AxisZ,
                devDept.Geometry.Plane.XY.Origin, devDept.Geometry.Plane.XY.AxisX, devDept.Geometry.Plane.XY.AxisY, devDept.Geometry.Plane.XY.AxisZ);

            // Vertices of the outer loop which can be mapped on xy plane
            devDept.Geometry.Point2D[] v;

            v = new devDept.Geometry.Point2D[outerLoop.Count];
            for (int j = 0; j < outerLoop.Count; j++)
            {
                // Each full 3D vertex is rotated to the XY plane before its X and Y are
                // used.
                v[j] = toXY * vertexList[outerLoop[j]];                
            }

			// With no inner loops this stays null and the outer loop is triangulated without
			// holes.
			loops2D = null;

            // Vertices of the inner loops that can be mapped on xy plane			
			if (innerLoops != null)
			{
				loops2D = new List<IList<devDept.Geometry.Point2D>>();
				for (int n = 0; n < innerLoops.Count; n++)
				{
					loops2D.Add(new devDept.Geometry.Point2D[innerLoops[n].Count]);
					for (int j = 0; j < innerLoops[n].Count; j++)
					{
						loops2D[n][j] = toXY * vertexList[innerLoops[n][j]];
					}
				}
			}

            devDept.Geometry.IndexTriangle[] triangleList;
            devDept.Geometry.Point2D[] newVertices;

			devDept.Geometry.UtilityEx.Triangulate(v, loops2D, true, out newVertices, out triangleList);

            return triangleList;
        }

		/// <summary>
		/// Given a set of logically correct vertices, this method generates the list of triangles that define the surface.
		/// The first point of outer loop needs to be replicated also as last point.
		/// </summary>
		/// <param name="pln">Plane to use to generate the surface.</param>
		/// <param name="loops"></param>
		/// <param name="vertexList"></param>
		/// <param name="checkForOuter"></param>		
		public static devDept.Geometry.IndexTriangle[] MakeFace(devDept.Geometry.Plane pln, IList<IList<int>> loops, IList<devDept.Geometry.Point3D> vertexList, bool checkForOuter)
		{
			// Without the outer check, loops[0] is taken as the outer loop and every other loop as
			// a hole. An empty loops list gives a negative array size, which throws
			// OverflowException; a single loop gives an empty hole array.
			if (!checkForOuter) // GetInner could fail due to approximations		
			{				
				IList<int>[] innerLoops = new IList<int>[loops.Count - 1];
				for (int j = 1; j < loops.Count; j++)
				{
					innerLoops[j-1] = loops[j];
				}

				return MakeFace(pln, loops[0], innerLoops, vertexList);
			}
			else
			{
				LoopVertex[] outer;
				LoopVertex[][] inners;
				// The outer loop is chosen by geometry, so the caller's loop order does not matter
				// on this path.
				SplitLoopsByOuter(pln, loops, vertexList, out outer, out inners);

				devDept.Geometry.Point2D[] newVertices;
				devDept.Geometry.IndexTriangle[] triList;

				devDept.Geometry.UtilityEx.Triangulate(outer, inners, false, out newVertices, out triList);

				return triList;
			}
		}
		static void SplitLoopsByOuter(devDept.Geometry.Plane pln, IList<IList<int>> loops, IList<devDept.Geometry.Point3D> vertexList, out LoopVertex[] outer, out LoopVertex[][] inners)
		{
			// Creating a transformation from the specified plane to the xy plane. 
			// Allows the transformation of the vertices of the specified plane 
			// into a planar polygon referred to the xy reference.
			devDept.Geometry.Transformation toXY = new devDept.Geometry.Transformation();
            toXY.Rotation(pln.Origin, pln.AxisX, pln.AxisY, pln.AxisZ,
                devDept.Geometry.Plane.XY.Origin, devDept.Geometry.Plane.XY.AxisX, devDept.Geometry.Plane.XY.AxisY, devDept.Geometry.Plane.XY.AxisZ);

			// Vertices that can be mapped on xy plane			
			LoopVertex[][] loops2D = new LoopVertex[loops.Count][];			
			for (int n = 0; n < loops.Count; n++)
			{
				loops2D[n] = new LoopVertex[loops[n].Count];				
				for (int j = 0; j < loops[n].Count; j++)
				{
					devDept.Geometry.Point3D temp = toXY * vertexList[loops[n][j]];
					// Each LoopVertex keeps its index into vertexList, so the resulting triangles
					// refer to the caller's vertices, not to the 2D copies.
					loops2D[n][j] = new LoopVertex(loops[n][j], temp);
				}
			}

			int outerIndex = devDept.Geometry.Utility.GetOuterIndex(loops2D);

			outer = loops2D[outerIndex];

			// Inners stays null when there is only one loop. Otherwise the holes keep their input
			// order, minus the outer one.
			inners = null;
			if (loops2D.Length > 1)
			{
				inners = new LoopVertex[loops2D.Length - 1][];
				int k = 0;
				for (int n = 0; n < loops2D.Length; n++)
				{
					if (n != outerIndex)
					{
						inners[k++] = loops2D[n];
					}
				}
			}
		}
		#region Approx methods		
		static devDept.Velsadex.Entities.ICurve[] ChainCurves(IList<devDept.Velsadex.Entities.ICurve> curveList, int startIndex)
		{
			#region Buonding box calculation
			devDept.Geometry.Point3D minc = devDept.Geometry.Point3D.MaxValue;
			devDept.Geometry.Point3D maxc = devDept.Geometry.Point3D.MinValue;
			foreach (devDept.Velsadex.Entities.ICurve curve in curveList)
			{
				foreach (devDept.Geometry.Point3D pt in ((devDept.Velsadex.Entities.Entity)curve).EstimateBoundingBox(null))
				{
					if (pt.X < minc.X) minc.X = pt.X;
					if (pt.X > maxc.X) maxc.X = pt.X;
					if (pt.Y < minc.Y) minc.Y = pt.Y;
					if (pt.Y > maxc.Y) maxc.Y = pt.Y;
					if (pt.Z < minc.Z) minc.Z = pt.Z;
					if (pt.Z > maxc.Z) maxc.Z = pt.Z;
				}
			}
			// This box only scales the joining tolerance in the loop below.
			devDept.Geometry.Size3D size = new devDept.Geometry.Size3D(minc, maxc);
			#endregion // Buonding box calculation

			double stiga = size.Diagonal;
			List<devDept.Velsadex.Entities.ICurve> sorted = new List<devDept.Velsadex.Entities.ICurve>();

			LinkedList<devDept.Velsadex.Entities.ICurve> toBeSorted = new LinkedList<devDept.Velsadex.Entities.ICurve>();
			// The start curve is left out of the pool, so only the other curves are searched for a
			// joining end.
			for (int i = 0; i < curveList.Count; i++)
				if (i != startIndex)
					toBeSorted.AddLast(curveList[i]);

			// This null check runs only after the pool is built. An out-of-range startIndex has
			// already thrown at the indexer above.
			if (curveList[startIndex] == null)
				throw new ArgumentException(ResourceStrings.GetString(1484022403), ResourceStrings.GetString(1484022447));

			devDept.Velsadex.Entities.ICurve curr = curveList[startIndex];
			devDept.Geometry.Point3D last = curr.EndPoint;

			sorted.Add(curr);

			LinkedListNode<devDept.Velsadex.Entities.ICurve> l = toBeSorted.First;
			int iterOverSearch = 0;

			while (l != null)
			{
				curr = l.Value;
				if (curr == null)
					throw new ArgumentException(ResourceStrings.GetString(1484022403), ResourceStrings.GetString(1484025168));

				devDept.Geometry.Point3D a = curr.StartPoint;
				devDept.Geometry.Point3D b = curr.EndPoint;

				// Curves join when an end lies within 0.001 of the bounding-box diagonal of all
				// the curves, so the tolerance grows with the model; a 200-unit diagonal accepts
				// gaps under 0.2.
				if (devDept.Geometry.Point3D.Distance(a, last) / stiga < 0.001)
				{
					last = b;
					sorted.Add(curr);
					// The next node is taken before Remove, because the removed node no longer
					// links into the list. CircularNext lets the search wrap to the first node.
					LinkedListNode<devDept.Velsadex.Entities.ICurve> next = devDept.Geometry.Utility.CircularNext(l);
					toBeSorted.Remove(l);
					l = next;
					iterOverSearch = 0;
				}
				else if (devDept.Geometry.Point3D.Distance(b, last) / stiga < 0.001)
				{
					last = a;
					// Reverse is called on the caller's own curve object, not on a copy, so the
					// caller sees the new direction after the call.
					curr.Reverse(); // Reversing the direction of the added
					sorted.Add(curr);
					LinkedListNode<devDept.Velsadex.Entities.ICurve> next = devDept.Geometry.Utility.CircularNext(l);
					toBeSorted.Remove(l);
					l = next;
					iterOverSearch = 0;
				}
				else
					l = devDept.Geometry.Utility.CircularNext(l);

				// The search stops once a whole pass over the remaining curves finds no joining
				// end, or once every curve is used. Curves that never connect are left out of the
				// result rather than causing an error.
				if (l == null || iterOverSearch > toBeSorted.Count || toBeSorted.Count == 0)
					break;

				iterOverSearch++;
			}

			return sorted.ToArray();
		}

		static devDept.Geometry.Point3D[] GetCurvePoints(double chordalError, devDept.Velsadex.Entities.ICurve curve)
		{
			#region Supposto OK

			devDept.Velsadex.Entities.Entity ent = ((devDept.Velsadex.Entities.Entity)curve);

			ent.Regen(chordalError);

			devDept.Geometry.Point3D[] CurveVertexList = new devDept.Geometry.Point3D[ent.Vertices.Length];
			Array.Copy(ent.Vertices, CurveVertexList, ent.Vertices.Length);

			// The last regenerated vertex is dropped because it equals the next curve's first
			// vertex in the chain. MakeLoop adds the single closing point itself.
			Array.Resize(ref CurveVertexList, CurveVertexList.Length - 1);

			return CurveVertexList;
			#endregion
		}

		static devDept.Geometry.Point3D[] GetCurvePointsByLength(double chordalError, devDept.Velsadex.Entities.ICurve curve)
		{
			// Costruisco la lista di vertici che compongono la mia curva in modo che non siano più di "chordalError" distanziati
			devDept.Geometry.Point3D[] CurveVertexList = null;
			if (curve.GetType() == typeof(devDept.Velsadex.Entities.Line))
			{
				CurveVertexList = ((devDept.Velsadex.Entities.Line)curve).GetPointsByLength(chordalError);
			}
			else if (curve.GetType() == typeof(devDept.Velsadex.Entities.Circle))
			{
				CurveVertexList = ((devDept.Velsadex.Entities.Circle)curve).GetPointsByLength(chordalError);
			}
			else if (curve.GetType() == typeof(devDept.Velsadex.Entities.Arc))
			{
				CurveVertexList = ((devDept.Velsadex.Entities.Arc)curve).GetPointsByLength(chordalError);
			}
			else
				throw new VelsadexException(ResourceStrings.GetString(1484025157));

			// This drops the final point for the same reason as in GetCurvePoints. Only Line,
			// Circle and Arc are accepted here, and subclasses fail the exact type test.
			Array.Resize(ref CurveVertexList, CurveVertexList.Length - 1);
			return CurveVertexList;
		}
		#endregion // Approx methods
		#endregion // MakeFace

		#endregion // Methods
		
		// CORE - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 

		// CORE - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 

        #region Events

		#region ViewChanged

		/// <summary>
		/// Occurs when the SetView is called.
		/// </summary>
		[DescriptionAttribute("Occurs when the SetView is called."), 
		CategoryAttribute("ViewportLayout")]
		public event ViewChangedEventHandler ViewChanged
		{
			add { viewChangedHandler += value; }
			remove { viewChangedHandler -= value; }
		}
		internal void RaiseViewChanged(Viewport viewport, viewType newView)
		{					
			if (viewChangedHandler != null)
			{                
				// The sender is the viewport whose view changed, not this layout.
				viewChangedHandler(viewport, new ViewChangedEventArgs(newView));
			}
		}

		#endregion // ViewChanged

		#region SelectionChanged

		/// <summary>
		/// Occurs when entity selection has changed.
		/// </summary>
		[Description("Occurs when entity selection has changed."),
		Category("ViewportLayout")]
		public event SelectionChangedEventHandler SelectionChanged
		{
			add { selectionChangedHandler += value; }
			remove { selectionChangedHandler -= value; }
		}


		#endregion // SelectionChanged

        #endregion // Events


		// CORE - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 

		// CAMERA & LAYOUT - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 
		
		#region Methods

		#region ZoomFit

		/// <summary>
		/// Fits the entire visible geometry into the paper margins.
		/// If no geometry is available nothing happens.
		/// </summary>
		public virtual void ZoomFit()
		{
			ZoomFit(Zoom.FitMargin);
		}

		/// <summary>
		/// Fits the entire visible geometry into the paper minus a percent margin.
		/// If no geometry is available nothing happens.
		/// </summary>
		/// <param name="margin">Percent margin left to the whole geometry.</param>
		public virtual void ZoomFit(int margin)
		{
			ZoomFitEntities(Entities.GetItems(), false, margin, AnimateCamera, false);
		}

		/// <summary>
		/// Fits the entire visible or selected geometry into the paper margins.
		/// </summary>
		/// <param name="selectedOnly">False to fit all the visible geomety. True to fit the geometry only for the selected entities.</param>
		/// <remarks>If no geometry is visible or selected nothing happens.</remarks>
		public virtual void ZoomFit(bool selectedOnly)
		{
			ZoomFit(selectedOnly, Zoom.FitMargin);
		}

		/// <summary>
		/// Fits the entire visible or selected geometry into the paper minus a percent margin.
		/// </summary>
		/// <param name="selectedOnly">False to fit all the visible geomety. True to fit the geometry only for the selected entities.</param>
		/// <param name="margin">Percent margin left to the whole geometry.</param>
		/// <remarks>If no geometry is visible or selected nothing happens.</remarks>        
		public virtual void ZoomFit(bool selectedOnly, int margin)
		{
			ZoomFitEntities(Entities.GetItems(), selectedOnly, margin, AnimateCamera, false);
		}
		
		/// <summary>
		/// Fits the entire visible geometry of the given entities list into the paper margins.
		/// If no geometry is available nothing happens.
		/// </summary>
		/// <param name="entList">List of entities.</param>
		/// <param name="selectedOnly">False to fit all the visible geomety. True to fit the geometry only for the selected entities.</param>
		public virtual void ZoomFit(IList<Entities.Entity> entList, bool selectedOnly)
		{
			ZoomFit(entList, selectedOnly, Zoom.FitMargin);
		}

		/// <summary>
		/// Fits the entire visible geometry of the given entities list into the paper minus a percent margin.
		/// </summary>
		/// <param name="entList">List of entities.</param>
		/// <param name="selectedOnly">False to fit all the visible geomety. True to fit the geometry only for the selected entities.</param>
		/// <param name="margin">Percent margin left for the whole geometry.</param>
		/// <remarks>If no geometry is visible or selected nothing happens.</remarks>        
		public virtual void ZoomFit(IList<Entities.Entity> entList, bool selectedOnly, int margin)
		{
			// Only overloads given an explicit entity list pass true for the last flag; the ones
			// using Entities pass false.
			ZoomFitEntities(entList, selectedOnly, margin, AnimateCamera, true);
		}

		void ZoomFitEntities(IList<Entities.Entity> entList, bool selectedOnly, int margin, bool animate, bool checkIfEntityUni)
		{
			Viewports[ActiveViewport].ZoomFit(this, entList, selectedOnly, Zoom.FitLabels, Zoom.PerspectiveFitMode, false, checkIfEntityUni, margin, animate, true, false);			
		}

		/// <summary>
		/// Fits the zoom to selected blocks' top-level <see cref="Entities.Leaf">leaves</see>.
		/// </summary>
		public virtual void ZoomFitSelectedLeaves()
		{
			ZoomFitSelectedLeaves(Zoom.FitMargin);
		}

		/// <summary>
		/// Fits the zoom to selected leaves.
		/// </summary>
		/// <param name="margin">Percent margin left around the geometry.</param>
		public virtual void ZoomFitSelectedLeaves(int margin)
		{
			ZoomFitSelectedLeaves(margin, Zoom.PerspectiveFitMode);
		}

		/// <summary>
		/// Fits the zoom to selected leaves.
		/// </summary>
		/// <param name="margin">Percent margin left around the geometry.</param>
		/// <param name="perspectiveFitMode">Type of fit for perspective camera.</param>
		public virtual void ZoomFitSelectedLeaves(int margin, Camera.perspectiveFitType perspectiveFitMode)
		{
			Viewports[ActiveViewport].ZoomFitSelectedLeaves(margin, perspectiveFitMode);
		}

		/// <summary>
		/// Fits the zoom to a set of items.
		/// </summary>
		/// <param name="items">List of items.</param>
		public virtual void ZoomFit(IList<SelectedItem> items)
		{
			ZoomFit(items, Zoom.FitMargin);
		}
		/// <summary>
		/// Fits the zoom to a set of items.
		/// </summary>
		/// <param name="items">List of items.</param>
		/// <param name="margin">Percent margin left around the geometry.</param>
		public virtual void ZoomFit(IList<SelectedItem> items, int margin)
		{
			Viewports[ActiveViewport].ZoomFit(items, margin);
		}
		/// <summary>
		/// Fits the zoom to a set of items.
		/// </summary>
		/// <param name="items">List of items.</param>
		/// <param name="margin">Percent margin left around the geometry.</param>
		/// <param name="perspectiveFitMode">Type of fit for perspective camera.</param>
		public virtual void ZoomFit(IList<SelectedItem> items, int margin, Camera.perspectiveFitType perspectiveFitMode)
		{
			Viewports[ActiveViewport].ZoomFit(items, margin, perspectiveFitMode);
		}

		#endregion // ZoomFit

		#region ZoomWindow

		/// <summary>
		/// Zooms in a specific rectangular area described by the two points.
		/// </summary>
		/// <param name="p1">First point of the rectangle in screen coordinates.</param>
		/// <param name="p2">Second point of the rectangle in screen coordinates.</param>
		public virtual void ZoomWindow(Point p1, Point p2)
		{
			Viewports[ActiveViewport].ZoomWindow(this, p1, p2, AnimateCamera);
		}
		#endregion // ZoomWindow

		#region KeepSceneUpright

		/// <summary>
		/// If false, the SetView operations set the orientation with the up-vector closest to the current one.
		/// </summary>
		[Description("If false, the SetView operations set the orientation with the up-vector closest to the current one."), 
		Category("ViewportLayout")]
		public bool KeepSceneUpright { 
			get { return isHoverEnabled; }
			set { isHoverEnabled = value; }
		}

		private bool ShouldSerializeKeepSceneUpright()
		{
			// This is serialized only when false, so true is the designer default, matching
			// ResetKeepSceneUpright.
			return !KeepSceneUpright; 
		}

		internal void ResetKeepSceneUpright()
		{
			KeepSceneUpright = true;
		}

		#endregion // KeepSceneUpright

		#region SetView

		/// <summary>
		/// Sets an axonometric, isometric, top, left, right views in parallel mode or in perspective mode using the current target.
		/// </summary>
		/// <param name="view">The view to show.</param>
		public void SetView(viewType view)
		{
			#region Checkviewport
			CheckViewports();
			#endregion // Checkviewport
			Viewports[ActiveViewport].SetView(view);
		}

		/// <summary>
		/// Sets an axonometric, isometric, top, left, right views in parallel mode or in perspective mode using the current target.
		/// </summary>
		/// <param name="view">The view to show.</param>
		/// <param name="fit">Fits current visible items in window.</param>
		/// <param name="animate">If true, animates rotation, translation and scale centering.</param>
		public void SetView(viewType view, bool fit, bool animate)
		{
			SetView(view, fit, animate, Zoom.FitMargin, false);
		}

		/// <summary>
		/// Sets an axonometric, isometric, top, left, right views in parallel mode or in perspective mode using the current target.
		/// </summary>
		/// <param name="view">The view to show.</param>
		/// <param name="fit">Fits current visible items in window.</param>
		/// <param name="animate">If true, animates rotation, translation and scale centering.</param>
		/// <param name="margin">Percent margin left around the geometry.</param>
		/// <param name="selectedOnly">If true fits only selected items.</param>
		/// <remarks>Visible is not used because this method is intended to be used mainly via toolbars with viewType parameter sat at compile time.</remarks>        
		public void SetView(viewType view, bool fit, bool animate, int margin, bool selectedOnly = false)
		{
			#region Checkviewport
			CheckViewports();
			#endregion // Checkviewport
			Viewports[ActiveViewport].SetView(view, fit, animate, margin, selectedOnly);
		}

		/// <summary>
		/// Sets the view with target rotation, distance and zoom.
		/// </summary>
		/// <param name="rotation">New rotation that should be applied to the camera.</param>
		/// <param name="target">New camera target.</param>
		/// <param name="distance">New camera distance from target.</param>
		/// <param name="zoomFactor">New camera zoom factor.</param
		public void SetView(devDept.Geometry.Quaternion rotation, devDept.Geometry.Point3D target, double distance, double zoomFactor)
		{
			#region Checkviewport
			CheckViewports();
			#endregion // Checkviewport
			Viewports[ActiveViewport].SetView(rotation, target, distance, zoomFactor, AnimateCamera);
		}

		/// <summary>
		/// Sets the view with target rotation, distance and zoom.
		/// </summary>
		/// <param name="rotation">New rotation that should be applied to the camera.</param>
		/// <param name="target">New camera target.</param>
		/// <param name="distance">New camera distance from target.</param>
		/// <param name="zoomFactor">New camera zoom factor.</param
		/// <param name="animate">If true animates the camera.</animate
		public void SetView(devDept.Geometry.Quaternion rotation, devDept.Geometry.Point3D target, double distance, double zoomFactor, bool animate)
		{
			#region Checkviewport
			CheckViewports();
			#endregion // Checkviewport
			Viewports[ActiveViewport].SetView(rotation, target, distance, zoomFactor, animate);
		}

		#endregion // SetView

		#region SaveView

		/// <summary>
		/// Saves the current frame into memory.
		/// </summary>
		public void SaveView()
		{
			#region Checkviewport
			CheckViewports();
			#endregion // Checkviewport
			Viewports[ActiveViewport].SavedViews.Save();			
		}		

		#endregion // SaveView

		#region PreviousView

		/// <summary>
		/// Back to the previous frame in memory.
		/// </summary>
		public void PreviousView()
		{
			#region Checkviewport
			CheckViewports();
			#endregion // Checkviewport
			Viewports[ActiveViewport].SavedViews.Previous();
		}
		#endregion // PreviousView

		#region NextView

		/// <summary>
		/// Go to the next frame in memory;
		/// </summary>
		public void NextView()
		{
			#region Checkviewport
			CheckViewports();
			#endregion // Checkviewport
			Viewports[ActiveViewport].SavedViews.Next();
		}
		#endregion // NextView

		#region AnimateCamera

		/// <summary>
		/// If true, animates the camera in the commands that change its position or orientation.		
		/// </summary>
		[Description("If true, animates the camera in the commands that change its position or orientation."), 
		Category("ViewportLayout")]
		public bool AnimateCamera { 
			get { return isViewChanging; }
			set { isViewChanging = value; }
		}

		private bool ShouldSerializeAnimateCamera()
		{
			// This is serialized only when true, so false is the default, matching
			// ResetAnimateCamera.
			return AnimateCamera; 
		}

		private void ResetAnimateCamera()
		{
			AnimateCamera = false;
		}

		/// <summary>
		/// Gets or sets the duration of the camera animation.
		/// </summary>
		/// <remarks>Must be expressed in milliseconds.</remarks>
		[Description("Gets or sets the duration of the camera animation."), 
		Category("ViewportLayout")]
		public int AnimateCameraDuration { 
			get { return longPressDelay; }
			set { longPressDelay = value; }
		}

		private bool ShouldSerializeAnimateCameraDuration()
		{
			// The default is 300 ms. Change it here and in ResetAnimateCameraDuration together.
			return AnimateCameraDuration != 300;
		}

		private void ResetAnimateCameraDuration()
		{
			AnimateCameraDuration = 300;
		}

		#endregion // AnimateCamera

		#endregion // Methods

		// CAMERA & LAYOUT - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - 
       
		// SELECT / MOUSE CONTROL EVENTS - - - - - - - - - - - - - - - - - - - - - - - 
		
		#region Mouse overrides

		protected override void OnDoubleClick(EventArgs e)
		{
			ClipCursor(Rectangle.Empty);
			
			if (renderState != null && renderState.IsMultiTouchReady() && multiTouchDoubleClickHandler != null)
			{
				// The cast assumes the argument is a MouseEventArgs, which Windows Forms supplies
				// for mouse double clicks.
				multiTouchDoubleClickHandler(this, (MouseEventArgs)e);
			}

			base.OnDoubleClick(e);
		}

		protected override void OnMouseClick(MouseEventArgs e)
		{			

			if (renderState != null && renderState.IsMultiTouchReady() && multiTouchClickHandler != null)
			{
				multiTouchClickHandler(this, e);
			}

			base.OnMouseClick(e);
			
		}

		#endregion // Mouse overrides
		
		// SELECT / MOUSE CONTROL EVENTS - - - - - - - - - - - - - - - - - - - - - - - 
		
		#region Methods

		internal bool IsMultipleSelection()
		{
			// Only Ctrl on its own counts; Ctrl+Shift gives a different ModifierKeys value and
			// falls back to MultipleSelection.
			return (MultipleSelection || (Control.ModifierKeys == Keys.Control));
		}
		#region HandleMouseSelection

		void HandleMouseSelection(MouseButtons mouseButton)
		{
			Viewport vp = Viewports[ActiveViewport];

			if (mouseButton == MouseButtons.Left || mouseButton == MouseButtons.Right)
			{
				if (IsSelectByPickAction())
				{
					bool multipleSelection = IsMultipleSelection();

					SelectionChangedEventArgs selChangedArgs = new SelectionChangedEventArgs(this);

					// Removed items are collected before the pick, so a click that hits nothing
					// still clears the selection.
					CollectSelectedItems(multipleSelection, vp, selChangedArgs, false);

					// Label picking runs even when the entity cache is empty, because labels are
					// not entities.
					if (EntityCache.Count > 0 || actionMode == actionType.SelectVisibleByPickLabel)
					{
						Rectangle selRect;
						Point pickedPoint;
						Size selSize;
                        Point previousMouseLocation;
						
						GetSelectionBounds(out pickedPoint, out previousMouseLocation, out selSize);

						// Pick modes use a square of PickBoxSize around the cursor instead of the
						// dragged size.
						if (actionMode == actionType.SelectByPick || actionMode == actionType.SelectVisibleByPickLabel || actionMode == actionType.SelectVisibleByPick || actionMode == actionType.SelectVisibleByPickDynamic)
						{
							selSize.Width = PickBoxSize;
							selSize.Height = PickBoxSize;
						}

						switch (actionMode)
						{
							case actionType.SelectByPick:
								selRect = GetSelectionRectangle(vp, pickedPoint, selSize, true);
								ProcessSelection(selRect, true, multipleSelection, selChangedArgs, true);								
								OnSelectionChanged(selChangedArgs);
								break;

							case actionType.SelectVisibleByPick:
							case actionType.SelectVisibleByPickDynamic:
								selRect = GetSelectionRectangle(vp, pickedPoint, selSize, true);
								ProcessSelectionVisibleOnly(selRect, true, multipleSelection, selChangedArgs, true, false);
								OnSelectionChanged(selChangedArgs);
								break;
							case actionType.SelectVisibleByPickLabel:
								selRect = GetSelectionRectangle(vp, pickedPoint, selSize, true);
								ProcessSelectionVisibleOnlyLabels(selRect, true, multipleSelection, selChangedArgs, true);
								// Label picks are reported through the viewport's label event, not
								// SelectionChanged.
								vp.FireLabelSelectionChanged(selChangedArgs);
								break;
						}
					}

					// This repaints after every pick action, whether or not the selection changed.
					Invalidate();
				}
			}
		}

		void CollectSelectedItems(bool multipleSelection, Viewport vp, SelectionChangedEventArgs selChangedArgs, bool isDynamic)
		{
			List<SelectedItem> removedItems = new List<SelectedItem>();

			// Generate selection status
			selectionStatusType status = SelectionState.SelectionModeFor(isDynamic);

			// With single selection, all current selections are recorded as removed before the
			// pick is processed, so the event reports what was deselected. With multiple
			// selection, RemovedItems is an empty list, not null.
			if (!multipleSelection)
			{
				if (ActionMode == actionType.SelectVisibleByPickLabel)
				{
					// Label picking clears labels only and leaves entity selection untouched.
					foreach (Labels.Label ent in vp.Labels)
					{
						if (ent.sel.status.IsFlagSet(status)) removedItems.Add(new SelectedItem(ent));
						ent.Selected = false;
					}
				}
				else
				{
					IList<Entities.Entity> collection = EntityCache;

					// While a block reference is open, only the entities of the innermost block on
					// the stack are cleared.
					if (blockReferenceStack != null && blockReferenceStack.Count > 0)
					{
						collection = Blocks[(blockReferenceStack.Peek()).BlockName].Entities;
					}
						
					CollectSelectedEntities(collection, status, removedItems);


					// In leaf mode, items inside blocks can be selected too, so every block's
					// entities are also cleared.
					if (AssemblySelectionMode == assemblySelectionType.Leaf)
					{
						foreach (KeyValuePair<string, Block> block in Blocks)
							CollectSelectedEntities(block.Value.Entities, status, removedItems);
					}
				}
			}

			selChangedArgs.RemovedItems = removedItems;
		}	
		#endregion

		#endregion // Methods
	}

	#endregion // ViewportLayout Class
}
