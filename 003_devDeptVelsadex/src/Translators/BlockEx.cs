namespace devDept.Velsadex.Translators {
	using devDept.Geometry;
	using System;
	using System.Runtime.Serialization;

	/// <summary>An extended <see cref="Block"/> with path and file name of the XRef for blocks stored in XRef files. It includes APPID 1001.</summary>
	[global::System.Serializable]
	public class BlockEx : Block, global::XRefNamed, IDataEx, global::IXRefSettable
    {
        /// <summary>
        /// Set only through SetXRefName, deserialization or SetXReferenceData; never through a
        /// public setter.
        /// </summary>
        private string _xrefName;
	internal WriteAutodesk.blockExportType exportMode;
	internal string xRefPath;
	private blockSourceType blockSource;

	internal BlockEx(Point3D basePoint) : base(basePoint) { }

	/// <summary>Creates a new <see cref="BlockEx">BlockEx</see>.</summary>
	public BlockEx() { }

	/// <summary>Initialize an <see cref="BlockEx">BlockEx</see> with a serialized data.</summary>
        /// <param name="info">Serialized object</param>
        /// <param name="context">Destination</param>
        public BlockEx(SerializationInfo info, StreamingContext context) : base(info, context)
        {
            // All four keys must match those written in GetObjectData. SerializationInfo looks
            // values up by name, so order does not matter, but a missing key throws.
            exportMode = (WriteAutodesk.blockExportType)info.GetValue(global::ResourceStrings.GetString(417745488), typeof(WriteAutodesk.blockExportType));
            xRefPath = (string)info.GetValue(global::ResourceStrings.GetString(417745474), typeof(string));
            SetXRefName((string)info.GetValue(global::ResourceStrings.GetString(417745522), typeof(string)));
            // Goes through the property setter, which only stores the value.
            BlockSource = (blockSourceType)info.GetValue(global::ResourceStrings.GetString(417745506), typeof(blockSourceType));
        }

        /// <summary>Gets the xref name.</summary>
        /// <value>The name of the xref.</value>
        public string XRefName => _xrefName;
        internal void SetXRefName(string e) => _xrefName = e;
        void global::IXRefSettable.SetXRefName(string e) => SetXRefName(e);

        /// <summary>Sets XRef data.</summary>
        /// <param name="another">The BlockEx from which data are taken.</param>
        /// <remarks>Used in AutoCAD import.</remarks>
        public void SetXReferenceData(BlockEx another)
        {
            // Copies the export mode, path and name but leaves BlockSource unchanged.
            exportMode = another.exportMode;
            xRefPath = another.xRefPath;
            SetXRefName(another.XRefName);
        }


        /// <summary>Gets the object data.</summary>
        /// <param name="info">The information.</param>
        /// <param name="context">The context.</param>
        public override void GetObjectData(SerializationInfo info, StreamingContext context)
	{
		base.GetObjectData(info, context);
                // These keys must not clash with any the base writes, since AddValue throws on a
                // duplicate name.
                info.AddValue(global::ResourceStrings.GetString(417745488), exportMode);
		info.AddValue(global::ResourceStrings.GetString(417745474), xRefPath);
		info.AddValue(global::ResourceStrings.GetString(417745522), XRefName);
		info.AddValue(global::ResourceStrings.GetString(417745506), BlockSource);
	}

	/// <summary>Defines how the XRef data of this block are handled.</summary>
	public WriteAutodesk.blockExportType ExportMode {
		get => exportMode;
		// Assignment always throws; the value changes only through deserialization,
		// SetXReferenceData or internal code.
		set => throw new VelsadexException(global::ResourceStrings.GetString(417745821));
	}

	/// <summary>XRef path.</summary>
	public string XRefPath {
		get => xRefPath;
		// Assignment always throws, as for ExportMode.
		set => throw new VelsadexException(global::ResourceStrings.GetString(417745821));
	}

	/// <summary>Indicates whether this block was originally stored in an XRef internally or externally.</summary>
	public blockSourceType BlockSource { get => blockSource;
		// The only XRef-related value that can be assigned freely from outside.
		set => blockSource = value;
	}
}
}
