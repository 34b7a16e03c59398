/*
 * Designer converter for DisplayModeSettingsRendered, built on the shaded converter. ConvertTo
 * sizes its arrays for thirteen entries. The inherited, overridden
 * GetDisplayModeSettingsProperties fills the seven shared settings plus the shadow mode at index
 * 7. This class then adds five values at indexes 8 to 12: the environment map image, the
 * environment mapping flag, planar reflections, their intensity and the realistic shadow quality.
 * CreateInstance reads the same thirteen entries in that order.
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
    /// Converter support class to store and retrieve DisplayModeSettingsRendered properties to and from IDesignerSerializationService.
    /// </summary>
    public class DisplayModeSettingsRenderedConverter : DisplayModeSettingsShadedConverter
	{
		public DisplayModeSettingsRenderedConverter() : base()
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
			if ((value is DisplayModeSettingsRendered) && destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor))
			{
				DisplayModeSettingsRendered displayMode = (DisplayModeSettingsRendered)value;
				object[] properties = new object[13];
				Type[] types = new Type[13];

				// Dispatches to the shaded converter's override, so indexes 0 to 7 are filled,
				// shadow mode included.
				GetDisplayModeSettingsProperties(types, properties, displayMode);

				// Continues after the eight entries written above.
				int i=8;
                types[i] = typeof(System.Drawing.Image);
                // The type slot holds the declared Image type rather than the bitmap's runtime
                // class, so the lookup matches an Image parameter.
                properties[i++] = displayMode.EnvironmentMappingImage;

                types[i] = typeof(bool);
				properties[i++] = displayMode.EnvironmentMapping;
				
				types[i] = typeof(bool);
				properties[i++] = displayMode.PlanarReflections;

				types[i] = typeof(float);
				properties[i++] = displayMode.PlanarReflectionsIntensity;

				types[i] = typeof(devDept.Graphics.realisticShadowQualityType);
				properties[i++] = displayMode.RealisticShadowQuality;
				
                return new System.ComponentModel.Design.Serialization.InstanceDescriptor(value.GetType().GetConstructor(types), properties, false);
			}
			// Any other value goes to the shaded converter, which handles shaded values and passes
			// the rest on to the base converter.
			return base.ConvertTo(context, culture, value, destinationType);
		}

		public override object CreateInstance(ITypeDescriptorContext context, IDictionary propertyValues)
		{
            // Thirteen arguments in constructor order: seven shared settings, the shadow mode,
            // then the five values only the rendered mode takes. Casting a null image entry yields
            // null rather than throwing.
            return new DisplayModeSettingsRendered((bool)propertyValues[ResourceStrings.GetString(1484122828)],
                                    (global::devDept.Velsadex.edgeColorMethodType)propertyValues[ResourceStrings.GetString(1484122876)],
                                    (global::System.Drawing.Color)propertyValues[ResourceStrings.GetString(1484122858)],
                                    (float)propertyValues[ResourceStrings.GetString(1484122778)],
                                    (float)propertyValues[ResourceStrings.GetString(1484122806)],
                                    (global::devDept.Velsadex.silhouettesDrawingType)propertyValues[ResourceStrings.GetString(1484122792)],
                                    (bool)propertyValues[ResourceStrings.GetString(1484002639)],
                                    (global::devDept.Graphics.shadowType)propertyValues[ResourceStrings.GetString(1484002577)],
                                    (System.Drawing.Image)propertyValues[ResourceStrings.GetString(1484002560)],
                                    (bool)propertyValues[ResourceStrings.GetString(1484002598)],
                                    (bool)propertyValues[ResourceStrings.GetString(1484002777)],
                                    (float)propertyValues[ResourceStrings.GetString(1484002801)],
                                    (global::devDept.Graphics.realisticShadowQualityType)propertyValues[ResourceStrings.GetString(1484002704)]);
		}
	}
}
