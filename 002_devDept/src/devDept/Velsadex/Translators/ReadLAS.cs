using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Text;
using System.IO;
using devDept.Velsadex.Entities;

namespace devDept.Velsadex.Translators {

	#region devDept.Velsadex.Translators.ReadLAS

	/// <summary>
	/// Reads LAS files into a <see cref="FastPointCloud"/>.
	/// </summary>
	public class ReadLAS : ReadFileAsync {

		// Implementation

		formatType fileFormat;

		/// <summary>
		/// Initializes a new instance of the <see cref="ReadLAS"/> class.
		/// </summary>
		/// <param name="fileName">Complete path and filename of the file to be read.</param>
		/// <param name="formatType">LAS file format. Default=Plain.</param>
		public ReadLAS(string fileName, formatType formatType = formatType.Plain)
			: base(fileName) {
			this.fileFormat = formatType;
		}

		/// <summary>
		/// Initializes a new instance of the <see cref="ReadLAS"/> class.
		/// </summary>
		/// <param name="stream"><see cref="Stream"/> to be read.</param>
		/// <param name="formatType">LAS file format. Default=Plain.</param>
		public ReadLAS(Stream stream, formatType formatType = formatType.Plain)
			: base(stream) {
			this.fileFormat = formatType;
		}


		public override Geometry.supportedLinearUnitsType SupportedLinearUnitsType {
			get { return Geometry.supportedLinearUnitsType.Unitless; }
		}

		/// <summary>
		/// Supported LAS file formats.
		/// </summary>
		public enum formatType {

			/// <summary>
			/// Sequential file.
			/// </summary>
			Plain,
			/// <summary>
			/// File that specifies rgb information.
			/// </summary>
			Colors,
			/// <summary>
			/// File that specifies intensity values.
			/// </summary>
			Intensity
		}

		byte[] classifications;
		/// <summary>
		/// Gets or sets a list of classifications. Class attribute of a LIDAR point (see <see href="http://www.asprs.org/a/society/committees/standards/LAS_1_1_r11.pdf">LAS 1.1 specification</see>)
		/// </summary>
		public byte[] Classifications {
			get { return classifications; }
			set { classifications = value; }
		}

		double[] coordinates;
		/// <summary>
		/// Gets or sets the scaled up coordinates.
		/// </summary>
		public double[] Coordinates {
			get { return coordinates; }
			set { coordinates = value; }
		}

		bool fillCoordinates;
		/// <summary>
		/// If true, a list of coordinates (this.Coordinates) will be filled (scaled).
		/// </summary>
		public bool FillCoordinates {
			get { return fillCoordinates; }
			set { fillCoordinates = value; }
		}

		/// <summary>
		/// Points are read until the count in the header is reached or the reader reports non-zero.
		/// Floats go to the cloud; doubles are kept only when FillCoordinates is set.
		/// </summary>
		protected internal override void DoWork(BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs) {

            Geometry.UtilityEx.IsDefinedAtRuntime();

			try {
				PointCloudReader reader = new PointCloudReader();

				bool firstExecution = true;
				reader.Open(Stream, ref firstExecution);

				double[] pointDestination = new double[3];

				int oldPercent = 0;

				long totalpointrecordscount;
				reader.GetPointCount(out totalpointrecordscount);

				// Throws OverflowException when the header has more than Int32.MaxValue points;
				// the outer catch turns this into a failed result.
				int pointrecordscount = Convert.ToInt32(totalpointrecordscount);

				List<float> coordinatesFast = new List<float>();
				List<byte> colorsFast = new List<byte>();
				List<byte> classificationList = new List<byte>();
				List<double> coordinateList = fillCoordinates ? new List<double>() : null;

				// oldPercent counts points read, not a percentage; it bounds the loop against the
				// header count.
				while (oldPercent < totalpointrecordscount) {
					if (reader.ReadNextPoint() != 0)
						break;

					reader.GetPoint(pointDestination);

					double x = pointDestination[0];
					double y = pointDestination[1];
					double z = pointDestination[2];

					coordinatesFast.Add((float)x);
					coordinatesFast.Add((float)y);
					coordinatesFast.Add((float)z);

					// Classifications are collected for every point, whatever the format.
					classificationList.Add(reader.CurrentPoint.Classification);

					if (fillCoordinates) {
						coordinateList.Add(x);
						coordinateList.Add(y);
						coordinateList.Add(z);
					}

					var internalpoint = reader.GetCurrentPoint();
					switch (fileFormat) {
						case formatType.Colors:
							colorsFast.Add(UInt16ToByte(internalpoint.Rgb[0]));
							colorsFast.Add(UInt16ToByte(internalpoint.Rgb[1]));
							colorsFast.Add(UInt16ToByte(internalpoint.Rgb[2]));
							// Colour and intensity cases fall through to Plain so every format
							// shares the counting and progress step.
							goto case formatType.Plain;
						case formatType.Intensity:
							colorsFast.Add(UInt16ToByte(internalpoint.Intensity));
							goto case formatType.Plain;
						case formatType.Plain:
							oldPercent++;
							if (!UpdateWorkerStatus(oldPercent, pointrecordscount, LoadingText, worker, doWorkEventArgs)) {
								// On cancel, the classes and coordinates read so far are still
								// exposed, but no entities are set.
								Classifications = classificationList.ToArray();
								if (fillCoordinates)
									Coordinates = coordinateList.ToArray();
								this.Result = false;
								return;
							}
							break;
						default:
							throw new ArgumentOutOfRangeException();
					}
				}

				Classifications = classificationList.ToArray();
				if (fillCoordinates)
					Coordinates = coordinateList.ToArray();

				// Reader errors are checked only after the loop, so a partial read is discarded
				// when the reader reports an error.
				string errorRead = reader.GetError();
				if (!string.IsNullOrEmpty(errorRead)) {
					errorLog.AppendLine(errorRead);
					errorLog.AppendLine();
					Entities = new Entity[0];
					this.Result = false;
					return;
				}

				string hreader = reader.GetWarning();
				if (!string.IsNullOrEmpty(hreader)) {
					errorLog.AppendLine("NOTE");
					errorLog.AppendLine(hreader);
					errorLog.AppendLine();
				}

				// An empty file counts as a failure, not an empty success.
				if (firstExecution && coordinatesFast.Count == 0) {
					errorLog.AppendLine("No points are registered in the selected file.");
					errorLog.AppendLine();
					Entities = new Entity[0];
					this.Result = false;
					return;
				}

				FastPointCloud fastPoints;
				// One byte per point for intensity, three per point for RGB.
				if (colorsFast.Count == 0) {
					fastPoints = new FastPointCloud(coordinatesFast.ToArray());
				}
				else {
					fastPoints = new FastPointCloud(coordinatesFast.ToArray(), colorsFast.ToArray());
				}

				this.Entities = new[] { fastPoints };
				this.Result = true;

				return;
			}
			catch (Exception ex) {
				errorLog.AppendLine(ex.Message);
				errorLog.AppendLine();

				this.Result = false;
				return;
			}
			finally {
				CloseStream();
			}
		}

		/// <summary>
		/// Returns the high byte when the low byte is 0, otherwise the low byte, so both 8-bit and
		/// 16-bit values give a non-zero byte. Example: 0xFF00 gives 0xFF, and 0x00FF also gives
		/// 0xFF.
		/// </summary>
		static byte UInt16ToByte(ushort ushortVal) {
			var intenderBytes = BitConverter.GetBytes(ushortVal);
			if (intenderBytes[0] == 0)
				return intenderBytes[1];

			return intenderBytes[0];
		}
	}

	#endregion

}
