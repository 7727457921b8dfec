using System;

namespace BELNETIX
{
	/// <summary>
	/// Filters for the auto-enrolment lists. A member left at 0 does not filter.
	/// </summary>
	public class clsDALPensionFundFilters
	{
		public int intFKSection;
		public int intFKCompany;
		public int intFKLUPayFrequency;
		public int intPayWM;
	}
}
