/*
 * Serializes a ClippingPlane for the designer as a call to its (Vector3D, double, bool)
 * constructor with Normal, Distance and Active. CreateInstance rebuilds a plane through that same
 * constructor. A plane created either way has no viewport link, which Edit, Apply and Cancel
 * require, until one is assigned.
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
    /// Converter support class to store and retrieve ClippingPlane properties to and from IDesignerSerializationService.
    /// </summary>
	public class ClippingPlaneConverter : ExpandableObjectConverter 
	{
		public ClippingPlaneConverter() : base()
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
			if ((value is ClippingPlane) && destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor))
			{
                ClippingPlane clippingPlane = (ClippingPlane)value;
				object[] properties = new object[3];
				Type[] types = new Type[3];

                int i = 0;

				types[i] = typeof(devDept.Geometry.Vector3D);
                properties[i++] = clippingPlane.Normal;
				types[i] = typeof(double);
                properties[i++] = clippingPlane.Distance;
				types[i] = typeof(bool);
                properties[i++] = clippingPlane.Active;
                
                // The two-argument InstanceDescriptor is marked complete, so the constructor call
                // with these three values stands for the whole plane.
                return new System.ComponentModel.Design.Serialization.InstanceDescriptor(typeof(ClippingPlane).GetConstructor(types), properties);
			}
			return base.ConvertTo(context, culture, value, destinationType);
		}

		public override bool GetCreateInstanceSupported(ITypeDescriptorContext context)
		{
			return true;
		}

		public override object CreateInstance(ITypeDescriptorContext context, IDictionary propertyValues)
		{
            // The distance entry is unboxed as double; an entry of any other numeric type would
            // throw rather than convert.
            return new ClippingPlane((devDept.Geometry.Vector3D)propertyValues[ResourceStrings.GetString(1484123072)],
                                     (double)propertyValues[ResourceStrings.GetString(1484122949)],
                                     (bool)propertyValues[ResourceStrings.GetString(1484123127)]);
		}
	}
}
