/*
 * Extends the display mode converter for DisplayModeSettingsFlat, whose constructor takes a flat
 * color method after the seven shared settings. ConvertTo sizes the arrays for eight and lets the
 * inherited GetDisplayModeSettingsProperties fill indexes 0 to 6. It then writes ColorMethod at
 * index 7. Values of other types fall through to the base converter. CreateInstance reads the same
 * eight entries.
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
    /// Converter support class to store and retrieve DisplayModeSettingsFlat properties to and from IDesignerSerializationService.
    /// </summary>
	public class DisplayModeSettingsFlatConverter : DisplayModeSettingsConverter 
	{
		public DisplayModeSettingsFlatConverter() : base()
		{
		}

		public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType)
		{
			if ((value is DisplayModeSettingsFlat) && destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor))
			{
				DisplayModeSettingsFlat displayMode = (DisplayModeSettingsFlat)value;
				object[] properties = new object[8];
				Type[] types = new Type[8];

				// This class does not override the helper, so only indexes 0 to 6 are written
				// here.
				GetDisplayModeSettingsProperties(types, properties, displayMode);

				// Starts right after the seven shared entries. A gap would leave a null entry in
				// types, which GetConstructor rejects with an exception.
				int i=7;
				types[i] = typeof(flatColorMethodType);
				properties[i++] = displayMode.ColorMethod;
				

                // isComplete is false, so the eight arguments are not taken as the full
                // description of the settings.
                return new System.ComponentModel.Design.Serialization.InstanceDescriptor(value.GetType().GetConstructor(types), properties, false);
			}
			return base.ConvertTo(context, culture, value, destinationType);
		}

		public override object CreateInstance(ITypeDescriptorContext context, IDictionary propertyValues)
		{
            // Arguments follow the eight-parameter constructor: the seven shared settings, then
            // the flat color method.
            return new DisplayModeSettingsFlat((bool)propertyValues[ResourceStrings.GetString(1484122828)],
                                    (global::devDept.Velsadex.edgeColorMethodType)propertyValues[ResourceStrings.GetString(1484122876)],
                                    (global::System.Drawing.Color)propertyValues[ResourceStrings.GetString(1484122858)],
                                    (float)propertyValues[ResourceStrings.GetString(1484122778)],
                                    (float)propertyValues[ResourceStrings.GetString(1484122806)],
                                    (global::devDept.Velsadex.silhouettesDrawingType)propertyValues[ResourceStrings.GetString(1484122792)],
                                    (bool)propertyValues[ResourceStrings.GetString(1484002639)],
                                    (global::devDept.Velsadex.flatColorMethodType)propertyValues[ResourceStrings.GetString(1484002663)]);
		}
	}
}
