/*
 * Lets the Windows Forms designer write a BorderSettings value as a constructor call and rebuild
 * it from edited sub-properties. ConvertTo packs Color, CornerRadius and Visible into an
 * InstanceDescriptor for the BorderSettings(Color, int, bool) constructor. CreateInstance calls
 * that same constructor with values read from the property grid's dictionary.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.ComponentModel;
using System.Reflection;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;
using System.Globalization;

namespace devDept.Velsadex.Converters
{
	public class BorderConverter : ExpandableObjectConverter 
	{
		public BorderConverter() : base()
		{
		}

		public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType)
		{
			if (destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor))
			{
				return true;
			}
			return base.CanConvertTo(context, destinationType);
		}

		public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType)
		{
            // Any other value or target type goes to ExpandableObjectConverter, which also
            // supplies the expandable sub-property list.
            if ((value is BorderSettings) && destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor))
			{
                BorderSettings border = (BorderSettings)value;
				object[] properties = new object[3];
				Type[] types = new Type[3];

                types[0] = typeof(Color);
                properties[0] = border.Color;
                types[1] = typeof(int);
                properties[1] = border.CornerRadius;
                types[2] = typeof(bool);
                properties[2] = border.Visible;
                
                // The parallel arrays must match a public constructor exactly in order and type,
                // or GetConstructor finds none. The two-argument InstanceDescriptor marks the
                // description as complete, so the constructor call alone stands for the value.
                return new System.ComponentModel.Design.Serialization.InstanceDescriptor(typeof(BorderSettings).GetConstructor(types), properties);
			}
			return base.ConvertTo(context, culture, value, destinationType);
		}

		public override bool GetCreateInstanceSupported(ITypeDescriptorContext context)
		{
			return true;
		}

		public override object CreateInstance(ITypeDescriptorContext context, IDictionary propertyValues)
		{
            // Each entry is unboxed with an exact cast, so a value of another type throws, as does
            // a missing entry for the int and bool parameters.
            return new BorderSettings((global::System.Drawing.Color)propertyValues[ResourceStrings.GetString(1484077563)],(int)propertyValues[ResourceStrings.GetString(1484122139)],(bool)propertyValues[ResourceStrings.GetString(1484122164)]);
		}
	}
}
