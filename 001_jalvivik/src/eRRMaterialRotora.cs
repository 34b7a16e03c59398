/*
 * Three materials numbered 0 to 2, with Niehigroskopijny as the default.
 */
namespace jalvivik
{
	public enum eRRMaterialRotora
	{
		Niehigroskopijny = 0,
		Metaliczny = 1,
		Higroskopijny = 2
	}
}
