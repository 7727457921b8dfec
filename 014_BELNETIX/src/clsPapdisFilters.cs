using System;

namespace BELNETIX
{
	/// <summary>
	/// Filters for the PAPDIS pension data. A member left at 0 does not filter.
	/// </summary>
	public class clsPapdisFilters
	{
		public int intFKCompany;
		public int intFKPensionFund;
		public int intFKLUPayFrequency;
		public int intPayWM;
	}
}
