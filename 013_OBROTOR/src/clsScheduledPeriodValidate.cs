/*
 * Approves a scheduled-period row only while the caller's message list is empty. The row's columns
 * are never read, and a null list raises an exception to the caller.
 */
using System;
namespace OBROTOR
{
	public class clsScheduledPeriodValidate
	{
	public bool ValidateScheduledPeriod(QUAVOLIX.Datasets.Standard.dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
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
