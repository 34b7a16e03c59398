namespace devDept.Velsadex {

    using System;
    using System.Drawing;
    using System.Runtime.Serialization;

    /// <summary>An extended <see cref="TextStyle">TextStyle</see> with path and file name of the XRef where the TextStyle is stored. It includes APPID 1001.</summary>
    [global::System.Serializable]
	public class TextStyleEx : TextStyle, global::XRefNamed, IDataEx, global::IXRefSettable
    {
        /// <summary>
        /// Null after the font and parameterless constructors, which never set it; only cloning,
        /// deserialization and SetXRefName assign it.
        /// </summary>
        private string _xrefName;

        /// <summary>Constructor to create a named <see cref="TextStyle"/>.</summary>
        /// <param name="fontFamilyName">The family name of the system-installed font or a TrueType font file (.ttf extension).</param>
        /// <param name="style"><see cref="FontStyle"/> used to draw the text.</param>
        /// <param name="widthFactor">Specifies the width factor of the text style. Width factor sets the width persent of the font. Scale width by a decimal factor. For example, 1 prints text at normal width, .5 prints text at half its normal width, and 1.5 prints text at one and a half times its normal width.</param>
        /// <param name="fileName">Font ttf ot shx file name (with extension, without path; the file must be on a hard drive).</param>
        public TextStyleEx(string fontFamilyName, FontStyle style, double widthFactor = 1, string fileName = null) : base(fontFamilyName, style, widthFactor) => FileName = fileName;

        /// <summary>TextStyleEx clone constructor.</summary>
        /// <param name="another">TextStyleEx instance to clone.</param>
        public TextStyleEx(TextStyleEx another) : base(another) { SetXRefName(another.XRefName); }

        /// <summary>
        /// Leaves the base defaults in place and the XRef name null.
        /// </summary>
        public TextStyleEx() { }
        /// <summary>
        /// Reads the XRef name under the key GetObjectData writes; both sides must use the same key
        /// or saved styles fail to load.
        /// </summary>
        public TextStyleEx(SerializationInfo info, StreamingContext context) : base(info, context) { SetXRefName(info.GetString(global::ResourceStrings.GetString(417745440))); }
        /// <summary>Gets the xref name.</summary>
        /// <value>The name of the xref.</value>
        public string XRefName => _xrefName;
        internal void SetXRefName(string e) => _xrefName = e;
        /// <summary>
        /// Explicit, so the setter is reachable through IXRefSettable while SetXRefName stays
        /// internal.
        /// </summary>
        void global::IXRefSettable.SetXRefName(string e) => SetXRefName(e);

        /// <summary>Implements the Clone method so that a deep copy is available.</summary>
        /// <returns>The TextStyleEx instance cloned</returns>
        public override object Clone() => new TextStyleEx(this);

        /// <summary>Gets the object data.</summary>
        /// <param name="info">The information.</param>
        /// <param name="context">The context.</param>
        public override void GetObjectData(SerializationInfo info, StreamingContext context)
{
    base.GetObjectData(info, context);
    // A null name from the font constructor is written as null, and deserialization restores it as
    // null.
    info.AddValue(global::ResourceStrings.GetString(417745440), XRefName);
}
	}

}
