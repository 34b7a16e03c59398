namespace jalvivik
{
	public enum eRRMaterialRotora
	{
		/// <summary>
		/// Value 1 is skipped, so cast numbers are not contiguous.
		/// </summary>
		Niehigroskopijny = 0,
		Higroskopijny = 2
	}
}
