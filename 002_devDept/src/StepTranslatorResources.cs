/// <summary>
///   Provides strongly typed access to name-value pair resources.
/// </summary>
[global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")]
[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
internal sealed class StepTranslatorResources {
	/// <summary>
	/// Created on first use by GetResourceManager and reused for every later lookup.
	/// </summary>
	private static global::System.Resources.ResourceManager resourceMan;
	/// <summary>
	/// Null until SetResourceCulture is called; ResourceManager then uses the calling thread's
	/// current UI culture.
	/// </summary>
	private static global::System.Globalization.CultureInfo resourceCulture;

	/// <summary>
	/// All members are static, so an instance carries no state.
	/// </summary>
	internal StepTranslatorResources() {
	}

	/// <summary>
	///   Returns the cached ResourceManager used by this class.
	/// </summary>
	internal static global::System.Resources.ResourceManager GetResourceManager() {
		if (object.ReferenceEquals(resourceMan, null)) {
			// Looks up resources embedded under the name "StepTranslator.StepTranslatorResources"
			// in the assembly that holds this class.
			global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("StepTranslator.StepTranslatorResources", typeof(StepTranslatorResources).Assembly);
			resourceMan = temp;
		}
		return resourceMan;
	}

	/// <summary>
	///   Gets the culture used for the resource lookups.
	/// </summary>
	internal static global::System.Globalization.CultureInfo GetResourceCulture() {
		return resourceCulture;
	}

	/// <summary>
	///   Sets the culture used for the resource lookups.
	/// </summary>
	internal static void SetResourceCulture(global::System.Globalization.CultureInfo value) {
		// Affects every later lookup in this class, since each getter passes this static field.
		resourceCulture = value;
	}

	internal static System.Drawing.Bitmap GetBitmap01() {
		// Each bitmap getter fetches the named object for the chosen culture and casts it; a
		// missing name gives null, and an object of another type makes the cast throw.
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("TrackballIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap02() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("CircleremoveicontoolsIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap03() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("CircleremoveIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap04() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("SwingIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap05() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("FreezedisplayIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap06() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("LineIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap07() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("LineicontoolsIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap08() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("MoveIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap09() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("PanIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap10() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("PanicontoolsIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap11() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("RolleronlyzoomIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap12() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("RollerzoomIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap13() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("SelectIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap14() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("SelecticontoolsIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap15() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("SphereremoveicontoolsIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap16() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("SphereremoveIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap17() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("SqareremoveicontoolsIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap18() {
		// The resource name here follows the method's number instead of an icon name.
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("Bitmap18", resourceCulture)));
	}

	internal static string GetStringResource01() {
		// Read with GetString, unlike the bitmap getters around it, so the stored resource must be
		// a string or ResourceManager throws InvalidOperationException.
		return GetResourceManager().GetString("SqareremoveIcon", resourceCulture);
	}

	internal static string GetStringResource02() {
		// Also read as a string, with the same requirement that the stored value is a string.
		return GetResourceManager().GetString("TapedrawicontoolsIcon", resourceCulture);
	}

	internal static System.Drawing.Bitmap GetBitmap19() {
		// Bitmap numbering resumes at 19 after the two string getters.
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("TapedrawIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap20() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("WindowzoomIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap21() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("WindowzoomicontoolsIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap22() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("ZoomIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap23() {
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("ZoomallIcon", resourceCulture)));
	}

	internal static System.Drawing.Bitmap GetBitmap24() {
		// Like every getter here, this goes through GetResourceManager, so whichever getter runs
		// first builds the shared manager.
		return ((global::System.Drawing.Bitmap)(GetResourceManager().GetObject("ZoomicontoolsIcon", resourceCulture)));
	}
}
