/*
 * Converts ButtonSettings for the designer in both directions. ConvertTo describes the value as a
 * call to the ButtonSettings(int, int, int, Color) constructor with Size, CornerRadius, Gap and
 * HighlightColor. CreateInstance rebuilds the value from the property grid's entries in that same
 * order. Both directions must stay in step with that constructor's parameter list.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.ComponentModel;
using System.Reflection;
using System.Collections;
using System.Drawing;
using System.Globalization;

namespace devDept.Velsadex.Converters
{
	public class ButtonSettingsConverter : ExpandableObjectConverter 
	{
		public ButtonSettingsConverter() : base()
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
            if ((value is ButtonSettings) && destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor))
			{
                ButtonSettings button = (ButtonSettings)value;
				object[] properties = new object[4];
				Type[] types = new Type[4];

                // Example: Size 24, CornerRadius 4, Gap 2 and a highlight color fill indexes 0 to
                // 3. That gives the types int, int, int, Color for the constructor lookup.
                int i = 0;

                types[i] = typeof(int);
                properties[i++] = button.Size;
                types[i] = typeof(int);
                properties[i++] = button.CornerRadius;
                types[i] = typeof(int);
                properties[i++] = button.Gap;
                types[i] = typeof(Color);
                properties[i++] = button.HighlightColor;
                
                // isComplete is false, so the constructor call is not treated as a full
                // description of the settings.
                return new System.ComponentModel.Design.Serialization.InstanceDescriptor(typeof(ButtonSettings).GetConstructor(types), properties, false);
			}
			return base.ConvertTo(context, culture, value, destinationType);
		}

		public override bool GetCreateInstanceSupported(ITypeDescriptorContext context)
		{
			return true;
		}

		public override object CreateInstance(ITypeDescriptorContext context, IDictionary propertyValues)
		{
            // Arguments follow the constructor order. Three of them are int, so a swapped key
            // would compile and run but put a value into the wrong field.
            return new ButtonSettings((int)propertyValues[ResourceStrings.GetString(1484122252)],(int)propertyValues[ResourceStrings.GetString(1484122139)],(int)propertyValues[ResourceStrings.GetString(1484122289)],(global::System.Drawing.Color)propertyValues[ResourceStrings.GetString(1484122299)]);
		}
	}
}
