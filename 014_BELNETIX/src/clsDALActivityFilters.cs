using System;

namespace BELNETIX
{
	/// <summary>
	/// Filters for the activity lists. A member left at 0 does not filter.
	/// </summary>
	public class clsDALActivityFilters
	{
		public int intFKUser;
		public int intFKCompany;
		public int intFKLUActivityType;
	}
}
