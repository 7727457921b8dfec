/*
 * Reports whether a nest submission pay link row passes validation; the result depends only on
 * whether the caller's message list is already empty.
 */
using System;
using System.Data.SqlClient;
using BELNETIX;
using System.Collections.Generic;

namespace CALDATIX
{
	public class clsNestSubmissionPayLinkValidate
	{
	#region Methods
		public bool ValidateNestSubmissionPayLink(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;

			try
			{
				// A list that arrives with messages, e.g. Count 1, makes the result false; an
				// empty list gives true.
				if(rlsBLLMessage.Count > 0)
					blnSuccess = false;
			}

			catch(SqlException exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			return blnSuccess;
		}
		
	#endregion
	
	}
}
