/*
 * Computes quality statistics for a triangle mesh. Analyze stores the model, resets the three
 * accumulators, then visits each face once. For each face it measures the three side lengths in
 * the XY plane and passes them, with the area returned by bounds.AddTriangle, to the edge and
 * angle accumulators. Complete then gets the face count and total area. The getters only read
 * fields, so their results describe the last Analyze call; MaxIndexDifference returns 0 until
 * Analyze has stored a model.
 */
using System;

sealed partial class MeshStatistics {
	private BoundsStats bounds;
	private EdgeStats edges;
	private AngleStats angles;
	private Model model;

	public MeshStatistics() {
		bounds=new BoundsStats();
		edges=new EdgeStats();
		angles=new AngleStats();
	}

	public double MinX() {
		return bounds.minimum;
	}

	public double MaxX() {
		return bounds.maximum;
	}

	public double ScaleRatio() {
		return bounds.maximum/bounds.minimum;
	}

	public double MinEdgeLength() {
		return edges.MinEdge;
	}

	public double MaxEdgeLength() {
		return edges.MaxEdge;
	}

	public double MeanEdgeLength() {
		return edges.MeanEdge;
	}

	public double EdgeLengthSpread() {
		return edges.EdgeSpread;
	}

	public double MinAngle() {
		return angles.MinAngleValue;
	}

	public double MaxAngle() {
		return angles.MaxAngleValue;
	}

	public double MeanAngle() {
		return angles.MeanAngleValue;
	}

	public double AngleSpread() {
		return angles.AngleSpreadValue;
	}

	public void Analyze(Model model_) {
		model=model_;

		// Resetting first keeps a second Analyze from mixing in an earlier model's values.
		bounds.Reset();
		edges.Reset();
		angles.Reset();

		ComputeStatistics();
	}

	private void ComputeStatistics() {
		double dx, dy;

		ComponentBase first, second, third;

		int count=0;

		double edge1, edge2, edge3, area;

		foreach(ThreeSlotRecord face in model.Faces.Values) {
			count++;

			first=face.Primaries[0];
			second=face.Primaries[1];
			third=face.Primaries[2];

			// Sides run first–second, second–third, third–first; for (0,0), (3,0), (3,4) they are
			// 3, 4 and 5.
			dx=first.X-second.X;
			dy=first.Y-second.Y;
			edge1=Math.Sqrt(dx*dx+dy*dy);

			dx=second.X-third.X;
			dy=second.Y-third.Y;
			edge2=Math.Sqrt(dx*dx+dy*dy);

			dx=third.X-first.X;
			dy=third.Y-first.Y;
			edge3=Math.Sqrt(dx*dx+dy*dy);

			// AddTriangle also adds to bounds.AreaSum, which both Complete calls receive.
			area=bounds.AddTriangle(first,second,third);

			edges.Add(edge1,edge2,edge3,area);
			angles.Add(edge1,edge2,edge3,area);
		}

		edges.Complete(count,bounds.AreaSum);
		angles.Complete(count,bounds.AreaSum);
	}

	public int MaxIndexDifference() {
		if(model==null) {
			return 0;
		}

		int a, b;

		int below=0;

		int above=0;

		int first, second;

		foreach(ThreeSlotRecord face in model.Faces.Values) {
			// Every ordered pair of corners is compared, so above and below both reach the largest
			// index gap; for indices 5, 9, 7 the result is 4+1+4 = 9.
			for(a=0;a<3;a++) {
				first=face.GetPrimary(a).Index;

				for(b=0;b<3;b++) {
					second=face.GetPrimary(b).Index;

					above=Math.Max(above,second-first);
					below=Math.Max(below,first-second);
				}
			}
		}

		return below+1+above;
	}

	private sealed partial class EdgeStats {
		public double MinEdge;
		public double MaxEdge;
		public double MeanEdge;
		public double EdgeSpread;
	}

	private sealed partial class BoundsStats {
		public double AreaSum;
		public int samples;
		public double minimum=double.MaxValue;
		public double maximum=-double.MaxValue;
	}

	private sealed partial class AngleStats {
		public double MinAngleValue;
		public double MaxAngleValue;
		public double MeanAngleValue;
		public double AngleSpreadValue;
	}
}
