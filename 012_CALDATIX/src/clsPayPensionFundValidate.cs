/*
 * Returns false when the message list passed in already holds any entry and true when it is empty;
 * the pay pension fund row itself is never read.
 */
using System;
namespace CALDATIX
{
	public class clsPayPensionFundValidate
	{
	public bool ValidatePayPensionFund(BELNETIX.dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
	{
	bool lblnReturnValue = true;
	try
	{
	if (rlsBLLMessage.Count > 0)
	{
	lblnReturnValue = false;
	}
	}
	catch(System.Data.SqlClient.SqlException sex)
	{
	lblnReturnValue = false;
	throw sex;
	}
	catch (Exception ex)
	{
	lblnReturnValue = false;
	throw ex;
	}
	return (lblnReturnValue);
	}
	}
}
