/*
 * Holds the shapes of one shape file, keyed by character, with its file name and file type. The
 * constructor starts an empty dictionary, AddSymbol files each symbol under its own character, and
 * GetSymbols returns that same live dictionary.
 */
using System;
using System.Collections.Generic;
using devDept.Geometry;

namespace devDept.Velsadex
{
	/// <summary>
	/// Represents a SHX file.
	/// </summary>
	[Serializable]
	sealed internal class ShapeFile
	{
		public ShapeFile(string filename)
		{
			this.filename = filename;
			this.shapes = new Dictionary<char, ShapeSymbol>();
		}

		public string GetName()
		{
			return filename;
		}
		public void SetName(string value)
		{
			filename = value;
		}
		string filename;

		/// <summary>
		/// Gets all symbols defined in the ShapeFile.
		/// </summary>
		public Dictionary<char, ShapeSymbol> GetSymbols()
		{
			return shapes;
		}
		private void SetSymbols(Dictionary<char, ShapeSymbol> value)
		{
			shapes = value;
		}
		Dictionary<char, ShapeSymbol> shapes;

		/// <summary>
		/// Gets file type.
		/// </summary>
		public ShapeFileType GetFileType()
		{
			return fileType;
		}
		public void SetFileType(ShapeFileType value)
		{
			fileType = value;
		}
		ShapeFileType fileType;

		public void AddSymbol(ShapeSymbol shapeSymbol)
		{
			// Dictionary.Add throws ArgumentException if a symbol with the same character is
			// already stored, so a duplicate is rejected rather than replacing the earlier entry.
			GetSymbols().Add(shapeSymbol.GetChar(), shapeSymbol);
		}

	}
}
