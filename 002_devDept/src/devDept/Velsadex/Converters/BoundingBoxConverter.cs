/*
 * Serializes BoundingBox settings for the designer as a six-argument constructor call and rebuilds
 * them from property grid values. ConvertTo writes LinePattern as ushort, then Visible,
 * OverrideSceneExtents, the Min and Max corners and NotApplicableText. A running index keeps the
 * type and value arrays aligned. CreateInstance reads seven dictionary entries, the last two
 * strings, and passes them to a seven-argument constructor.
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
    /// Converter support class to store and retrieve bounding box properties to and from IDesignerSerializationService.
    /// </summary>
	public class BoundingBoxConverter : ExpandableObjectConverter 
	{
		public BoundingBoxConverter() : base()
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
			if ((value is BoundingBox) && destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor))
			{
				BoundingBox boundingbox = (BoundingBox)value;
				object[] properties = new object[6];
				Type[] types = new Type[6];

                // The post-increment after each value keeps types[i] and properties[i] paired.
                // Adding a field means growing both arrays beyond six and keeping the
                // constructor's parameter order.
                int i = 0;

                types[i] = typeof(ushort);
                // The type entry is ushort, so the constructor lookup needs a ushort as the first
                // parameter.
                properties[i++] = boundingbox.LinePattern;
				types[i] = typeof(bool);
				properties[i++] = boundingbox.Visible;
                types[i] = typeof(bool);
                properties[i++] = boundingbox.OverrideSceneExtents;
                types[i] = typeof(devDept.Geometry.Point3D);
                properties[i++] = boundingbox.Min;
                types[i] = typeof(devDept.Geometry.Point3D);
                properties[i++] = boundingbox.Max;
                types[i] = typeof(string);
                properties[i++] = boundingbox.NotApplicableText;

                // Passing false for isComplete tells the serializer that the constructor call
                // alone does not fully describe the box.
                return new System.ComponentModel.Design.Serialization.InstanceDescriptor(typeof(BoundingBox).GetConstructor(types), properties,false);
			}
			return base.ConvertTo(context, culture, value, destinationType);
		}

		public override bool GetCreateInstanceSupported(ITypeDescriptorContext context)
		{
			return true;
		}

		public override object CreateInstance(ITypeDescriptorContext context, IDictionary propertyValues)
		{
            // Casts unbox exactly, so the LinePattern entry must already be a ushort; an int there
            // would throw.
            return new BoundingBox((ushort)propertyValues[ResourceStrings.GetString(1484122170)],(bool)propertyValues[ResourceStrings.GetString(1484122164)],(bool)propertyValues[ResourceStrings.GetString(1484122324)],(global::devDept.Geometry.Point3D)propertyValues[ResourceStrings.GetString(1484122313)],(global::devDept.Geometry.Point3D)propertyValues[ResourceStrings.GetString(1484122355)],(global::System.String)propertyValues[ResourceStrings.GetString(1484122341)],(global::System.String)propertyValues[ResourceStrings.GetString(1484122260)]);
		}
	}
}
