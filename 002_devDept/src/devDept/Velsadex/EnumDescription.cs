using System;
using System.ComponentModel;

namespace devDept.Velsadex
{
	/// <summary>
	/// Class for supporting Enum elements description using the DescriptionAttribute.
	/// </summary>
	public class EnumDescription
	{
		protected Type myType;

		/// <summary>
		/// Get the description of an Enum element.
		/// </summary>
		/// <param name="value">Instance of the Enum.</param>
		public static String GetDescription(Enum value)
		{
			// Only the first DescriptionAttribute counts; a value with none falls back to its own
			// name, so the result is never empty.
			DescriptionAttribute[] DA = (DescriptionAttribute[])value.GetType().GetField(value.ToString()).GetCustomAttributes(typeof(DescriptionAttribute), false);
			if (DA.Length == 0)
				return value.ToString();
			else
				return DA[0].Description;
		}

		/// <summary>
		/// Get the description of an Enum element.
		/// </summary>
		/// <param name="value">Type of the Enum.</param>
		/// <param name="name">Name of the Enum.</param>
		public static String GetDescription(Type value, String name)
		{
			// Same lookup by member name; a name with no attribute is returned unchanged.
			DescriptionAttribute[] DA = (DescriptionAttribute[])value.GetField(name).GetCustomAttributes(typeof(DescriptionAttribute), false);
			if (DA.Length == 0)
				return name;
			else
				return DA[0].Description;
		}

		/// <summary>
		///  Get a value searching for a description..
		/// </summary>		
		/// <param name="value">Type of the Enum.</param>
		/// <param name="description">Description to be retrieved.</param>
		public static object GetValue(Type value, string description)
		{
			// A field matches either by its description or by its name, and the first match in
			// field order wins.
			foreach (System.Reflection.FieldInfo field in value.GetFields())
			{
				DescriptionAttribute[] DA = (DescriptionAttribute[])field.GetCustomAttributes(typeof(DescriptionAttribute), false);
				if (DA.Length > 0 && DA[0].Description == description)
					return field.GetValue(field.Name);
				else if (field.Name == description)
					return field.GetValue(field.Name);
			}
			// With no match the description string itself is returned, so callers can get a string
			// rather than an enum value.
			return description; // could not find a matching description
		}
	}
}
