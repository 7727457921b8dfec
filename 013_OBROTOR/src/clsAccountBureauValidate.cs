/*
 * Returns false when the caller's message list already holds any entry, so earlier messages block
 * the insert; the row itself is not read.
 */
using System;
namespace OBROTOR
{
	public class clsAccountBureauValidate
	{
	public bool ValidateAccountBureau(QUAVOLIX.Datasets.Standard.dstAccountBureau.tblAccountBureauRow vdrAccountBureau, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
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
