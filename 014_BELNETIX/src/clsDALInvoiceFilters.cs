using System;
using DraleRix.Invoicing.Enums;

namespace BELNETIX
{
	/// <summary>
	/// Filters for the invoice dashboard. A member left at its default does not filter.
	/// </summary>
	public class clsDALInvoiceFilters
	{
		public int intFKSection;
		public int intFKCompany;
		public string strCompanyReference;
		public DateTime dtmInvoiceDateFrom;
		public DateTime dtmInvoiceDateTo;
		public string strInvoiceNumber;
		public int intInvoiceTotal;
		public InvoiceStatus intenmStatus;
		public DateTime dtmPaymentDue;
	}
}
