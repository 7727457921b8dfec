using System;

namespace BELNETIX
{
	/// <summary>
	/// Filters for the company lists. A member left at 0 does not filter.
	/// </summary>
	public class clsDALCompanyFilters
	{
		public int intFKSection;
		public int intPKCompany;
	}
}
