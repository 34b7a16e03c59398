namespace devDept.Velsadex {

	using System.Drawing;
	using System.Runtime.Serialization;

	/// <summary>An extended <see cref="Layer">layer</see> with path and file name of the XRef where the layer is stored. It includes APPID 1001.</summary>
	[global::System.Serializable]
	public class LayerEx : Layer, global::XRefNamed, IDataEx, global::IXRefSettable
{
		internal void SetXRefName(string e) => _xrefName = e;
		/// <summary>
		/// Starts empty, so a layer built with the public constructor belongs to no XRef and
		/// serializes an empty name rather than null.
		/// </summary>
		private string _xrefName = string.Empty;

		/// <summary>Clone constructor.</summary>
		protected LayerEx(LayerEx another) : base(another) { SetXRefName(another.XRefName); }

		/// <summary>Constructor to create a layer.</summary>
		/// <param name="name">Layer name (case sensitive)</param>
		/// <param name="color">Layer color</param>
		/// <param name="lineTypeName">Name of line type associated to layer (LinePattern.Name property)</param>
		/// <param name="lineWeight">Polyline width (in AutoCAD is expressed in millimeters multiplied by 100)</param>
		/// <param name="visible">Whether the layer is displayed or not</param>
		/// <param name="locked">Whether the layer is locked or not</param>
		public LayerEx(string name, Color color, string lineTypeName, float lineWeight, bool visible, bool locked) : base(name, color, lineTypeName, lineWeight, visible, locked) { }

        /// <summary>
        /// Reads the XRef name under the same resource key that GetObjectData writes; the two must
        /// stay identical or saved layers fail to load.
        /// </summary>
        public LayerEx(SerializationInfo info, StreamingContext context) : base(info, context) { SetXRefName((string)info.GetValue(global::ResourceStrings.GetString(417745440), typeof(string))); }

        /// <summary>Gets the xref name.</summary>
        /// <value>The name of the xref.</value>
        public string XRefName => _xrefName;

        /// <summary>
        /// Explicit, so the setter is reachable through IXRefSettable while staying internal on the
        /// class itself.
        /// </summary>
        void global::IXRefSettable.SetXRefName(string e) => SetXRefName(e);

        /// <summary>Gets the object data.</summary>
        /// <param name="info">The information.</param>
        /// <param name="context">The context.</param>
        public override void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            // The XRef key must not clash with any key the base writes, since AddValue throws on a
            // duplicate name.
            base.GetObjectData(info, context);
            info.AddValue(global::ResourceStrings.GetString(417745440), _xrefName);
        }

        /// <summary>Implements the Clone method so that a deep copy is available.</summary>
        /// <returns>The LayerEx instance cloned</returns>
        public override object Clone() => new LayerEx(this);
	}

}
