/*
 * Serializes a CoordinateSystemIcon for the designer and recreates it from property grid values.
 * ConvertTo fills the first nine constructor slots through GetTypesAndProperties, which reads only
 * members of the CoordinateSystemBase base type. It then appends Position, Size and Lighting to
 * form a twelve-parameter signature. CreateInstance calls a thirteen-argument constructor, passing
 * null in the twelfth place, and sets LabelFont afterwards in an object initializer.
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
    /// <summary>
    /// Converter support class to store and retrieve CoordinateSystemIcon properties to and from from IDesignerSerializationService.
    /// </summary>
	public class CoordinateSystemIconConverter : ExpandableObjectConverter 
	{
		public CoordinateSystemIconConverter() : base()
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
			if ((value is CoordinateSystemIcon) && destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor))
			{
                CoordinateSystemIcon coordinateSystemIcon = (CoordinateSystemIcon)value;
				// Twelve slots: nine shared base-type values from GetTypesAndProperties plus three
				// that belong to the icon.
				object[] properties = new object[12];
				Type[] types = new Type[12];

                // Writes indexes 0 to 8, so the icon's own values start at 9.
                GetTypesAndProperties(coordinateSystemIcon, 0, types, properties);
      
                // This must equal the number of entries written by GetTypesAndProperties. If that
                // helper gained a field, this index and the array size would both have to grow.
                int i = 9;

                types[i] = typeof(coordinateSystemPositionType);
                properties[i++] = coordinateSystemIcon.Position;
                types[i] = typeof(int);
                properties[i++] = coordinateSystemIcon.Size;
                types[i] = typeof(bool);
                properties[i++] = coordinateSystemIcon.Lighting;
                
                // isComplete is false, so properties outside the constructor call, such as
                // LabelFont, which is not among the twelve arguments, are left outside this
                // description.
                return new System.ComponentModel.Design.Serialization.InstanceDescriptor(typeof(CoordinateSystemIcon).GetConstructor(types), properties, false);
			}
			return base.ConvertTo(context, culture, value, destinationType);
		}

        /// <summary>
        /// Takes the base type, so any coordinate-system symbol can use it. It writes exactly nine
        /// entries starting at startIndex, so both arrays need startIndex + 9 slots; for example,
        /// startIndex 0 fills indexes 0 through 8.
        /// </summary>
        protected static void GetTypesAndProperties(CoordinateSystemBase originSymbol, int startIndex, Type[] types, object[] properties)
		{
			int i = startIndex;

            types[i] = typeof(Color);
            properties[i++] = originSymbol.LabelColor;
            types[i] = typeof(Color);
            properties[i++] = originSymbol.ArrowColorX;
            types[i] = typeof(Color);
            properties[i++] = originSymbol.ArrowColorY;
            types[i] = typeof(Color);
            properties[i++] = originSymbol.ArrowColorZ;
            types[i] = typeof(string);
            properties[i++] = originSymbol.LabelOrigin;
            types[i] = typeof(string);
            properties[i++] = originSymbol.LabelAxisX;
            types[i] = typeof(string);
            properties[i++] = originSymbol.LabelAxisY;
            types[i] = typeof(string);
            properties[i++] = originSymbol.LabelAxisZ;
            types[i] = typeof(bool);
            properties[i++] = originSymbol.Visible;
		}

		public override bool GetCreateInstanceSupported(ITypeDescriptorContext context)
		{
			return true;
		}

		public override object CreateInstance(ITypeDescriptorContext context, IDictionary propertyValues)
		{
            // Entries must be in constructor order: four colors, four label strings, Visible,
            // Position, Size, a null argument, then Lighting.
            return new CoordinateSystemIcon((global::System.Drawing.Color)propertyValues[ResourceStrings.GetString(1484123130)],
                                                     (global::System.Drawing.Color)propertyValues[ResourceStrings.GetString(1484123029)],
                                                     (global::System.Drawing.Color)propertyValues[ResourceStrings.GetString(1484123015)],
                                                     (global::System.Drawing.Color)propertyValues[ResourceStrings.GetString(1484123057)],
                                                     (global::System.String)propertyValues[ResourceStrings.GetString(1484123043)],
                                                     (global::System.String)propertyValues[ResourceStrings.GetString(1484122717)],
                                                     (global::System.String)propertyValues[ResourceStrings.GetString(1484122700)],
                                                     (global::System.String)propertyValues[ResourceStrings.GetString(1484122751)],
                                                     (bool)propertyValues[ResourceStrings.GetString(1484122164)],
                                                     (global::devDept.Velsadex.coordinateSystemPositionType)propertyValues[ResourceStrings.GetString(1484122734)],
                                                     (global::System.Int32)propertyValues[ResourceStrings.GetString(1484122252)],
                                                     null,
                                                     (bool)propertyValues[ResourceStrings.GetString(1484122655)])
            {
              // LabelFont is assigned after construction because none of the constructor arguments
              // sets it.
              LabelFont = (global::System.Drawing.Font)propertyValues[ResourceStrings.GetString(1484122636)]
            };
		}
	}
}
