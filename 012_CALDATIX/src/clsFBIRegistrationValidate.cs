/*
 * Decides whether a registration row passes purely from messages already gathered. It returns
 * false when rlsBLLMessage holds any entry and true when it is empty, and no field of the row
 * itself is read.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    /// <summary>
    /// Validation for tblFBIRegistration.
    /// </summary>
    public class clsFBIRegistrationValidate
    {
            public bool ValidateFBIRegistration(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref List
                <clsBLLMessage> rlsBLLMessage)
            {
                //Declare variables and objects
                bool blnReturn = true;

                try
                {
                    // An empty list gives true. A null list makes Count throw, and that exception
                    // is rethrown to the caller.
                    if (rlsBLLMessage.Count > 0)
                    {
                        blnReturn = false;
                    }

                    return blnReturn;
                }
                catch (System.Data.SqlClient.SqlException SQLexc)
                {
                    blnReturn = false;
                    throw (SQLexc);
                }
                catch (Exception exc)
                {
                    blnReturn = false;
                    throw (exc);
                }
            }
        }
    }
