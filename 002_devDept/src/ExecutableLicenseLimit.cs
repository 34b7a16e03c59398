using System;
using System.ComponentModel;
using System.IO;
using System.Reflection;
using System.Xml;
using DeployLX.Licensing.v5;

/// <summary>
/// Limit that permits the execution only from the listed executables.
/// </summary>
[Serializable]
internal abstract class ExecutableLicenseLimit : Limit {
	private StringCollection permittedExecutables;
	private bool allowDesigner = true;

	/// <summary>
	/// Initializes a new instance of the <b>ExecutableLicenseLimit</b> class.
	/// </summary>
	protected ExecutableLicenseLimit() {
		permittedExecutables = new StringCollection();
		permittedExecutables.Changed += new ChangeHandler(permittedExecutables_Changed);
	}

	private void permittedExecutables_Changed(Object sender, ChangeEventArgs e) {
		OnChanged(sender, "IncludeExecutables", e);
	}

	/// <summary>
	/// Gets a string collection containing the executables that are permitted.
	/// </summary>
	public StringCollection GetAllowedNames() {
		return permittedExecutables;
	}

	/// <summary>
	/// Gets a value indicating whether use is allowed during design-time.
	/// </summary>
	public bool IsEnabled() {
		return allowDesigner;
	}

	/// <summary>
	/// Sets a value indicating whether use is allowed during design-time.
	/// </summary>
	public void SetEnabled(bool value) {
		OnChanging();
		if (allowDesigner != value) {
			allowDesigner = value;
			OnChanged("AllowDesigner");
		}
	}

	/// <summary>
	/// Determines whether the license applies to the application in use.
	/// </summary>
	/// <param name="license">The license to inspect.</param>
	/// <returns>true if the license applies to the application in use; otherwise false.</returns>
	protected bool IsLicensed(HostInfo license) {
		// Design-time use is always allowed, whatever the executable list holds.
		if (license.UsageMode == LicenseUsageMode.Designtime)
			return true;
		else if (permittedExecutables.Count > 0) {
			Assembly assembly = Assembly.GetEntryAssembly();
			if (assembly != null) {
				// Compared by file name without extension, ignoring case.
				string entryAssemblyName = Path.GetFileNameWithoutExtension(assembly.Location);
				if (entryAssemblyName != null) {
					// Listed IDE and designer host processes pass only while design use is
					// allowed.
					if (allowDesigner) {
						if (String.Compare(entryAssemblyName, "devenv", true) == 0)
							return true;
						else if (String.Compare(entryAssemblyName, "VCSExpress", true) == 0)
							return true;
						else if (String.Compare(entryAssemblyName, "VJSharp", true) == 0)
							return true;
						else if (String.Compare(entryAssemblyName, "VSExpress", true) == 0)
							return true;
						else if (String.Compare(entryAssemblyName, "VWDExpress", true) == 0)
							return true;
						else if (String.Compare(entryAssemblyName, "Blend", true) == 0)
							return true;
					}

					foreach (string item in permittedExecutables) {
						if (String.Compare(item, entryAssemblyName, true) == 0)
							return true;
						else if (item.Length > 4 && String.Compare(item, item.Length - 4, ".exe", 0, 4, true) == 0 && String.Compare(item, 0, entryAssemblyName, 0, entryAssemblyName.Length, true) == 0)
							return true;
					}
				}
			}
		}

		return false;
	}

	/// <summary>
	/// Reads the limit from the reader.
	/// </summary>
	/// <param name="reader"></param>
	/// <returns>A boolean value indicating if the content was read.</returns>
	protected override bool ReadXml(XmlReader reader) {
		// Any value other than exactly "False", including a missing attribute, allows design use.
		allowDesigner = reader.GetAttribute("AllowDesigner") != Boolean.FalseString;

		// Cleared before reading so earlier entries do not carry over.
		permittedExecutables.Clear();
		if (reader.IsEmptyElement) {
			reader.Read();
			return true;
		} else {
			reader.Read(); // Advance to first node

			while (!reader.EOF) {
				if (reader.IsStartElement()) {
					switch (reader.Name) {
						case "ExecutableList":
							if (!permittedExecutables.ReadXml(reader, null, "ExecutableList", "Executable", false))
								return false;
							break;
						case "LimitedDataTypes":
							if (!ReadLimitedDataTypesXml(reader))
								return false;
							break;
						default:
							reader.Skip();
							break;
					}
				} else {
					// The first end element closes the limit; reading stops after stepping past
					// it.
					reader.Read(); // Advance to the next node
					break;
				}
			}
			return true;
		}
	}

	/// <summary>
	/// Writes the limit to the writer.
	/// </summary>
	/// <param name="writer"></param>
	/// <param name="data"></param>
	/// <returns>A boolean value indicating if the content was written.</returns>
	protected override bool WriteXml(XmlWriter writer, XmlSerializationContext data) {
		// Only the non-default value is written, matching ReadXml treating a missing attribute as
		// true.
		if (!allowDesigner)
			writer.WriteAttributeString("AllowDesigner", Boolean.FalseString);

		permittedExecutables.WriteXml(writer, null, "ExecutableList", "Executable");

		return true;
	}

	protected internal override void ResetLimit() {
		base.ResetLimit();

		// The collection is disposed, not cleared, so it must not be used after a reset.
		permittedExecutables.Dispose();
	}
}
