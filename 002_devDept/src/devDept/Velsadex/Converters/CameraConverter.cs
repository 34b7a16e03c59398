/*
 * Lets the designer persist a Camera as one constructor call and recreate it after sub-property
 * edits. ConvertTo records eight values at fixed indexes 0 to 7: target point, distance, rotation
 * quaternion, projection mode, focal length, zoom factor, the anaglyph flag and the near plane
 * distance factor. CreateInstance passes eight dictionary entries to the matching constructor in
 * the same order.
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
    /// Converter support class to store and retrieve Camera properties to and from from IDesignerSerializationService.
    /// </summary>
	public class CameraConverter : ExpandableObjectConverter 
	{
		public CameraConverter() : base()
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
			if ((value is Camera) && destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor))
			{
				Camera camera = (Camera)value;
				// Slots are numbered by hand rather than with a counter, so inserting a field
				// means renumbering every later slot and resizing both arrays.
				object[] properties = new object[8];
				Type[] types = new Type[8];

                types[0] = typeof(devDept.Geometry.Point3D);
                properties[0] = camera.Target;
				types[1] = typeof(double);
				properties[1] = camera.Distance;
				types[2] = typeof(devDept.Geometry.Quaternion);
				properties[2] = camera.Rotation;
				// The enum type itself, not int, has to appear here so GetConstructor matches the
				// projection parameter.
				types[3] = typeof(devDept.Graphics.projectionType);
				properties[3] = camera.ProjectionMode;
                types[4] = typeof(double);
                properties[4] = camera.FocalLength;
                types[5] = typeof(double);
                properties[5] = camera.ZoomFactor;
                types[6] = typeof(bool);
                properties[6] = camera.Anaglyph3D;
                types[7] = typeof(double);
                properties[7] = camera.NearPlaneDistanceFactor;

                // False for isComplete marks these eight arguments as not the whole description of
                // the camera.
                return new System.ComponentModel.Design.Serialization.InstanceDescriptor(typeof(Camera).GetConstructor(types), properties, false);
			}
			return base.ConvertTo(context, culture, value, destinationType);
		}

		public override bool GetCreateInstanceSupported(ITypeDescriptorContext context)
		{
			return true;
		}

		public override object CreateInstance(ITypeDescriptorContext context, IDictionary propertyValues)
		{
            // Four of these arguments are double, so reordering them compiles but feeds values
            // into the wrong parameters.
            return new Camera((global::devDept.Geometry.Point3D)propertyValues[ResourceStrings.GetString(1484122966)],
                                       (double)propertyValues[ResourceStrings.GetString(1484122949)],
                                       (global::devDept.Geometry.Quaternion)propertyValues[ResourceStrings.GetString(1484122954)],
                                       (global::devDept.Graphics.projectionType)propertyValues[ResourceStrings.GetString(1484123003)],
                                       (double)propertyValues[ResourceStrings.GetString(1484122902)],
                                       (double)propertyValues[ResourceStrings.GetString(1484122880)],
                                       (bool)propertyValues[ResourceStrings.GetString(1484122931)],
                                       (double)propertyValues[ResourceStrings.GetString(1484122914)]);
		}
	}
}
