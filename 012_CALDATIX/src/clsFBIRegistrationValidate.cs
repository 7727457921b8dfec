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
            /// <summary>
            /// Adds no checks of its own and ignores the row. It returns false whenever
            /// rlsBLLMessage already holds a message.
            /// </summary>
            public bool ValidateFBIRegistration(dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref List
                <clsBLLMessage> rlsBLLMessage)
            {
                //Declare variables and objects
                bool blnRecordFound = true;

                try
                {
                    // Any earlier message, whatever its kind, fails validation. A null list throws
                    // here instead.
                    if (rlsBLLMessage.Count > 0)
                    {
                        blnRecordFound = false;
                    }

                    return blnRecordFound;
                }
                catch (System.Data.SqlClient.SqlException SQLexc)
                {
                    blnRecordFound = false;
                    throw (SQLexc);
                }
                catch (Exception exc)
                {
                    blnRecordFound = false;
                    throw (exc);
                }
            }
        }
    }
