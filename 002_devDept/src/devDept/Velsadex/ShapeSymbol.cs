/*
 * Describes one shape: its character code, a byte count kept as width, an optional name, its
 * owning shape file and a list of drawing commands. The constructor fixes the code, width and
 * owner; only the name and command list can change later.
 */
using System.Collections.Generic;

namespace devDept.Velsadex
{
	sealed internal class ShapeSymbol
	{
		public ShapeSymbol(uint index, int bytes, ShapeFile shapeFile)
		{
			// Casting a uint to char keeps only the low 16 bits in an unchecked context. For
			// example, 65601 (0x10041) becomes 0x41, so two indexes can share one key in the
			// owning dictionary.
			SetChar((char)index);
			SetWidth(bytes);
			SetShapeFile(shapeFile);
			SetCommands(new List<IndexedEntityBase>());
		}

		public char GetChar()
		{
			return index;
		}
		private void SetChar(char value)
		{
			index = value;
		}
		char index;

		public int GetWidth()
		{
			return bytes;
		}
		private void SetWidth(int value)
		{
			bytes = value;
		}
		int bytes;

		public string GetName()
		{
			return text;
		}
		public void SetName(string value)
		{
			text = value;
		}
		string text;

		public ShapeFile GetShapeFile()
		{
			return shapeFile;
		}
		private void SetShapeFile(ShapeFile value)
		{
			shapeFile = value;
		}
		ShapeFile shapeFile;

		/// <summary>
		/// Gets the commands.
		/// </summary>
		public List<IndexedEntityBase> GetCommands()
		{
			return commands;
		}
		public void SetCommands(List<IndexedEntityBase> value)
		{
			commands = value;
		}
		List<IndexedEntityBase> commands;
	}
}
