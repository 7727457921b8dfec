namespace CALLENEX
{
	/// <summary>
	/// The PAYE engine's lookups. 003 imports the class (modProcessing.20.vb) and uses none of its
	/// members, so it holds none.
	/// </summary>
	public class cPAYELookups
	{
	}
}
