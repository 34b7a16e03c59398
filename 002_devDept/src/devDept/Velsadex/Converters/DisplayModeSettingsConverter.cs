/*
 * Base designer converter for display mode settings. ConvertTo fills seven edge and silhouette
 * values through the virtual GetDisplayModeSettingsProperties. Converters for the flat, shaded and
 * rendered modes reuse it: they size the arrays larger, let the base fill indexes 0 to 6, and
 * append their own values. CreateInstance builds a DisplayModeSettings from the same seven
 * property grid entries, in constructor order.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.ComponentModel;
using System.Reflection;
using System.Collections;
using System.Globalization;

namespace devDept.Velsadex.Converters
{
    /// <summary>
    /// Converter support class to store and retrieve DisplayModeSettings properties to and from IDesignerSerializationService.
    /// </summary>
	public class DisplayModeSettingsConverter : ExpandableObjectConverter 
	{
		public DisplayModeSettingsConverter() : base()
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
			if ((value is DisplayModeSettings) && destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor))
			{
				DisplayModeSettings displayMode = (DisplayModeSettings)value;
				object[] properties = new object[7];
				Type[] types = new Type[7];

                // This is a virtual call, so an overriding converter's extra entries are written
                // here too; the arrays must be large enough for whatever override runs, not just
                // for seven.
                GetDisplayModeSettingsProperties(types, properties, displayMode);

                // The constructor is looked up on the runtime type of value. A derived settings
                // object handled here is therefore described with its own class's seven-parameter
                // constructor, if that class has one.
                return new System.ComponentModel.Design.Serialization.InstanceDescriptor(value.GetType().GetConstructor(types), properties, false);
			}
			return base.ConvertTo(context, culture, value, destinationType);
		}

		/// <summary>
		/// Writes indexes 0 to 6 in the order the constructors take them. Overrides call this first
		/// and continue at index 7.
		/// </summary>
		protected virtual void GetDisplayModeSettingsProperties(Type[] types, object[] properties, DisplayModeSettings displayMode)
		{
			int i = 0;

            types[i] = typeof(bool);
            properties[i++] = displayMode.ShowEdges;
            // Enum types are listed as themselves so the constructor lookup matches the enum
            // parameters.
            types[i] = typeof(edgeColorMethodType);
            properties[i++] = displayMode.EdgeColorMethod;
            types[i] = typeof(System.Drawing.Color);
            properties[i++] = displayMode.EdgeColor;
            types[i] = typeof(float);
            properties[i++] = displayMode.EdgeThickness;
            types[i] = typeof(float);
            properties[i++] = displayMode.SilhouetteThickness;
            types[i] = typeof(silhouettesDrawingType);
            properties[i++] = displayMode.SilhouettesDrawingMode;
            types[i] = typeof(bool);
            properties[i++] = displayMode.ShowInternalWires;
		}

		public override bool GetCreateInstanceSupported(ITypeDescriptorContext context)
		{
			return true;
		}

		public override object CreateInstance(ITypeDescriptorContext context, IDictionary propertyValues)
		{
            // The two thickness entries must be boxed floats; a boxed double would make the
            // unboxing cast throw.
            return new DisplayModeSettings((bool)propertyValues[ResourceStrings.GetString(1484122828)],
                                    (global::devDept.Velsadex.edgeColorMethodType)propertyValues[ResourceStrings.GetString(1484122876)],
                                    (global::System.Drawing.Color)propertyValues[ResourceStrings.GetString(1484122858)],
                                    (float)propertyValues[ResourceStrings.GetString(1484122778)],
                                    (float)propertyValues[ResourceStrings.GetString(1484122806)],
                                    (global::devDept.Velsadex.silhouettesDrawingType)propertyValues[ResourceStrings.GetString(1484122792)],
                                    (bool)propertyValues[ResourceStrings.GetString(1484002639)]);
		}
	}
}
