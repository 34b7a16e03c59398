namespace devDept.Velsadex {

	using System;
	using System.Runtime.Serialization;
	using devDept.Geometry;

	/// <summary>Dash pattern for line entities.</summary>
	[System.Serializable]
	public class LinePatternEx : LinePattern, global::XRefNamed, IDataEx, global::IXRefSettable
    {
        void global::IXRefSettable.SetXRefName(string e) => SetXRefName(e);
        /// <summary>
        /// Null unless a constructor supplies a name; the public constructor stores whatever it is
        /// given, null included.
        /// </summary>
        private string _xrefName;

        /// <summary>Constructor to create a LinePatternEx.</summary>
        /// <param name="pattern">Pattern array. Supported only alternatively positive and negative numbers that represent the length in mm.</param>
        /// <param name="xRefName">The xRef name.</param>
        /// <param name="description">The description (optional).</param>
        public LinePatternEx(float[] pattern, string xRefName, string description = null) : base(pattern, description) => SetXRefName(xRefName);

        /// <summary>LinePatternEx clone constructor.</summary>
        /// <param name="another">LinePatternEx instance to clone.</param>
        public LinePatternEx(LinePatternEx another) : base(another) => SetXRefName(another.XRefName);

        /// <summary>
        /// The key must stay identical to the one written in GetObjectData; GetString throws when
        /// the name is missing, so changing either alone breaks loading.
        /// </summary>
        public LinePatternEx(SerializationInfo info, StreamingContext context) : base(info, context) => SetXRefName(info.GetString(global::ResourceStrings.GetString(417745440)));
        /// <summary>Returns a serialized copy of the LinePatternEx class for serialization by a BinaryFormatter.</summary>
        /// <param name="info">Serialized object</param>
        /// <param name="context">Destination</param>
        public override void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            base.GetObjectData(info, context);

            // A null name is written as null and read back as null.
            info.AddValue(global::ResourceStrings.GetString(417745440), XRefName);
        }

        /// <summary>Clone method override.</summary>
        /// <returns>The LinePatternEx instance cloned</returns>
        public override object Clone() => new LinePatternEx(this);

        /// <summary>Gets the xRef name.</summary>
        /// <value>The name of the xRef.</value>
        public string XRefName => _xrefName;

        /// <summary>
        /// Internal, so outside code reaches it only through IXRefSettable.
        /// </summary>
        internal void SetXRefName(string e) => _xrefName = e;
    }

}
