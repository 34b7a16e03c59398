/*
 * Generic designer converter for toolbar buttons that have a parameterless constructor, such as
 * CancelToolBarButton. ConvertTo lets GetCommonProperties from ToolBarButtonConverter fill four
 * type and value slots. It then describes the button as a call to the constructor of T with those
 * parameter types. CreateInstance builds a default T and overwrites ToolTipText, StyleMode,
 * Visible and Enabled from the property grid.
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
    /// Converter support class to store and retrieve properties for default ToolBarButton classes to and from IDesignerSerializationService.
    /// </summary>
	public class DefaultToolBarButtonConverter<T> : ToolBarButtonConverter where T : DefaultToolBarButton, new() 
	{
		public DefaultToolBarButtonConverter() : base()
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
            if ((value is T) && destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor))
			{
                T button = (T)value;
				object[] properties = new object[4];
				Type[] types = new Type[4];

                int i = 0;

                // The helper advances i through ref. The arrays hold exactly four entries, so T
                // needs a public constructor taking those four parameter types in the helper's
                // order.
                GetCommonProperties(types,properties,button,ref i);

                return new System.ComponentModel.Design.Serialization.InstanceDescriptor(typeof(T).GetConstructor(types), properties, false);
			}
			return base.ConvertTo(context, culture, value, destinationType);
		}

		public override object CreateInstance(ITypeDescriptorContext context, IDictionary propertyValues)
		{
			// new() runs the parameterless constructor of T, so name and image keep their
			// defaults; only the four properties below come from the dictionary.
			T button = new T();
            button.ToolTipText = (global::System.String)propertyValues[ResourceStrings.GetString(1484122684)];
            button.StyleMode = (ToolBarButton.styleType)propertyValues[ResourceStrings.GetString(1484122670)];
            button.Visible = (bool)propertyValues[ResourceStrings.GetString(1484122164)];
            button.Enabled = (bool)propertyValues[ResourceStrings.GetString(1484122846)];

            return button;
		}
	}
}
