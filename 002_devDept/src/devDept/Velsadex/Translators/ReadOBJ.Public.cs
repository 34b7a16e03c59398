using System.Collections.Generic;
using System.Drawing;
using System.IO;
using devDept.Velsadex.Entities;
using devDept.Geometry;
using devDept.Graphics;

namespace devDept.Velsadex.Translators
{
	public partial class ReadOBJ : ReadFileAsync
	{
		/// <summary>
		/// Gets the dictionary of <see cref="Materials">Materials</see> loaded by the importer.
		/// Available keys correspond to each group defined in the OBJ file.
		/// </summary>
		public Dictionary<string, Material> Materials => _materials;

		/// <summary>
		/// Supported length units of the reader
		/// </summary>
		public override supportedLinearUnitsType SupportedLinearUnitsType
		{
			get { return supportedLinearUnitsType.Interchangeable; }
		}

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="fileName">A valid OBJ file name</param>
		/// <param name="matName">Material name</param>
		/// <param name="edgeStyle">Edge style</param>
		public ReadOBJ(string fileName, string matName, Mesh.edgeStyleType edgeStyle)
			: base(fileName)
		{
			_plain = false;
			_edgeStyle = edgeStyle;

			initGlobals();
			_materials.Add(matName, new Material());
		}

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="fileName">A valid OBJ file name</param>
		/// <param name="plain">Plain mesh (vert only, no texture coords or normals)</param>
		/// <param name="edgeStyle">Edge style</param>
		public ReadOBJ(string fileName, bool plain, Mesh.edgeStyleType edgeStyle)
			: base(fileName)
		{
			_plain = plain;
			_edgeStyle = edgeStyle;

			initGlobals();
		}

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="stream">Input obj stream</param>
		/// <param name="edgeStyle">Edge Style</param>
		public ReadOBJ(Stream stream, Mesh.edgeStyleType edgeStyle)
			: base(stream)
		{
			_plain = true;
			_edgeStyle = edgeStyle;

			initGlobals();
		}

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="objStream">Input obj stream</param>
		/// <param name="materialStream">Input Mtl stream</param>
		/// <param name="texturesStream">Dictionary of Texture Streams</param>
		/// <param name="edgeStyle">Edge Style</param>
		public ReadOBJ(Stream objStream, Stream materialStream, Dictionary<string, Stream> texturesStream, Mesh.edgeStyleType edgeStyle)
			: base(objStream)
		{
			_plain = false;
			_edgeStyle = edgeStyle;

			initGlobals();
			_matStream = materialStream;
			_texturesStreams = texturesStream;
		}

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="fileName">A valid OBJ file name</param>
		/// <param name="plain">Plain mesh (vert only, no texture coords or normals)</param>
		public ReadOBJ(string fileName, bool plain)
			: this(fileName, plain, Mesh.edgeStyleType.Sharp)
		{
		}

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="fileName">A valid OBJ file name</param>
		/// <param name="edgeStyle">Edge Style</param>
		public ReadOBJ(string fileName, Mesh.edgeStyleType edgeStyle)
			: this(fileName, false, edgeStyle)
		{
		}

		/// <summary>
		/// Simple Constructor
		/// </summary>
		/// <param name="fileName">A valid OBJ file name</param>
		public ReadOBJ(string fileName)
			: this(fileName, false, Mesh.edgeStyleType.Sharp)
		{
		}

		/// <summary/>
		protected internal override void CloseStream()
		{
			if (readFileCloseStream)
			{
				if (_matStream != null)
					_matStream.Close();
				if (_texturesStreams != null)
				{
					foreach (var item in _texturesStreams)
						item.Value.Close();
				}
			}
			base.CloseStream();
		}

		/// <summary/>
		public override void AddToScene(ViewportLayout viewportLayout, bool removeJittering = false, string blockName = null)
		{
			fillViewportLayoutMaterial(viewportLayout);
			base.AddToScene(viewportLayout, removeJittering, blockName);
		}

		/// <summary/>
		public override void AddToScene(ViewportLayout viewportLayout, int layerIndex)
		{
			fillViewportLayoutMaterial(viewportLayout);
			base.AddToScene(viewportLayout, layerIndex);
		}

		/// <summary/>
		public override void AddToScene(ViewportLayout viewportLayout, int layerIndex, Color color)
		{
			fillViewportLayoutMaterial(viewportLayout);
			base.AddToScene(viewportLayout, layerIndex, color);
		}

		/// <summary/>
		public override void AddToScene(ViewportLayout viewportLayout, string layerName)
		{
			fillViewportLayoutMaterial(viewportLayout);
			base.AddToScene(viewportLayout, layerName);
		}

		/// <summary/>
		public override void AddToSceneAsSingleObject(ViewportLayout viewportLayout, string blockName, int layerIndex)
		{
			fillViewportLayoutMaterial(viewportLayout);
			base.AddToSceneAsSingleObject(viewportLayout, blockName, layerIndex);
		}

		/// <summary/>
		public override void AddToSceneAsSingleObject(ViewportLayout viewportLayout, string blockName, int layerIndex, Color color)
		{
			fillViewportLayoutMaterial(viewportLayout);
			base.AddToSceneAsSingleObject(viewportLayout, blockName, layerIndex, color);
		}
	}
}
