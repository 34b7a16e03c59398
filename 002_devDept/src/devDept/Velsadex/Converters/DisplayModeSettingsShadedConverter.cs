/*
 * Designer converter for DisplayModeSettingsShaded, whose constructor takes the seven shared
 * display settings plus a shadow mode. It overrides GetDisplayModeSettingsProperties so the shadow
 * mode lands at index 7, after the base entries. Because the call is virtual, the rendered
 * converter that derives from this class gets the same eight leading entries. CreateInstance reads
 * the same eight property grid entries.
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
    /// Converter support class to store and retrieve DisplayModeSettingsShaded properties to and from IDesignerSerializationService.
    /// </summary>
	public class DisplayModeSettingsShadedConverter : DisplayModeSettingsConverter 
	{
		public DisplayModeSettingsShadedConverter() : base()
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
			if ((value is DisplayModeSettingsShaded) && destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor))
			{
				DisplayModeSettingsShaded displayMode = (DisplayModeSettingsShaded)value;
				object[] properties = new object[8];
				Type[] types = new Type[8];

				// Resolves to the override below, which writes eight entries and so fills the
				// eight-slot arrays.
				GetDisplayModeSettingsProperties(types, properties, displayMode);
				
                return new System.ComponentModel.Design.Serialization.InstanceDescriptor(value.GetType().GetConstructor(types), properties, false);
			}
			return base.ConvertTo(context, culture, value, destinationType);
		}

		/// <summary>
		/// Requires displayMode to be a DisplayModeSettingsShaded, because of the cast, and both
		/// arrays to have at least eight slots.
		/// </summary>
		protected override void GetDisplayModeSettingsProperties(Type[] types, object[] properties, DisplayModeSettings displayMode)
		{
			base.GetDisplayModeSettingsProperties(types, properties, displayMode);

			// Fixed index after the seven base entries. i is not advanced, so a caller that
			// appends more must start at 8 itself, as the rendered converter does.
			int i=7;

			types[i] = typeof(devDept.Graphics.shadowType);
            properties[i] = ((DisplayModeSettingsShaded)displayMode).ShadowMode;
		}


		public override object CreateInstance(ITypeDescriptorContext context, IDictionary propertyValues)
		{
            // Arguments follow the eight-parameter constructor, with the shadow mode last.
            return new DisplayModeSettingsShaded((bool)propertyValues[ResourceStrings.GetString(1484122828)],
                                    (global::devDept.Velsadex.edgeColorMethodType)propertyValues[ResourceStrings.GetString(1484122876)],
                                    (global::System.Drawing.Color)propertyValues[ResourceStrings.GetString(1484122858)],
                                    (float)propertyValues[ResourceStrings.GetString(1484122778)],
                                    (float)propertyValues[ResourceStrings.GetString(1484122806)],
                                    (global::devDept.Velsadex.silhouettesDrawingType)propertyValues[ResourceStrings.GetString(1484122792)],
                                    (bool)propertyValues[ResourceStrings.GetString(1484002639)],
                                    (global::devDept.Graphics.shadowType)propertyValues[ResourceStrings.GetString(1484002577)]);
		}
	}
}
