using System.Collections.Generic;
namespace CALLENEX
{
	/// <summary>
	/// A director's NI under one letter: NI pay, employee's and employer's NI, to date or for one
	/// period (PAYEX.CalculateDirNICForDeferredCode).
	/// </summary>
	public class clsDirNIC
	{
		public string NICode { get; set; }
		public decimal NIPay { get; set; }
		public decimal NIEE { get; set; }
		public decimal NIER { get; set; }
	}

	/// <summary>
	/// The period's director NI figures that PAYEX.CalculateDirNICForDeferredCode hands back.
	/// </summary>
	public class clsDirNICs : List<clsDirNIC>
	{
	}
}
