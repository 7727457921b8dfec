namespace CALLENEX
{
	/// <summary>
	/// The PAYE engine's lookups. 003 imports the class (modProcessing.CompanyPensionDetailsPayDatesAndAutomatedReports.vb) and uses none of its
	/// members, so it holds none.
	/// </summary>
	public class cPAYELookups
	{
	}
}
