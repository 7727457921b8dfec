/*
 * Records portal calls as rows in the portal transaction table and reads back the session token of
 * the newest row. Both methods create a fresh clsPortalTransaction and a typed
 * tblPortalTransaction table on each call, so no state is kept between calls. Results come back as
 * the bool return value, and write failures are also reported through rlsMessage as shared
 * messages.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

using DraleRix.Generic;

using CALDATIX;

using BELNETIX;

namespace CyteFen
{
    class clsTransaction
    {
        /// <summary>
        /// Failure text added to rlsMessage when CreateNewTransactionInTalmevik gets a user of
        /// zero.
        /// </summary>
        const string mstr_USER_NOT_SET = "lngFKUser is not set.";

        internal clsTransaction()
        {

        }


        /// <summary>
        /// Returns false without reaching the database when lngFKUser is 0; otherwise it returns
        /// whatever InsertRow reports. rlsMessage is only appended to and never cleared.
        /// </summary>
        internal bool CreateNewTransactionInTalmevik(string strSessionToken
            , string strURI
            , string strDataReceived
            , string strDataSent
            , int lngFKUser
            , ref List<clsMessage> rlsMessage)
        {
            try
            {
                clsPortalTransaction objBLL = new clsPortalTransaction();
                dstPortalTransaction.tblPortalTransactionDataTable dt = new dstPortalTransaction.tblPortalTransactionDataTable();
                dstPortalTransaction.tblPortalTransactionRow drSave;
                int lngPKKey = 0;
                List<CALDATIX.clsBLLMessage> lobjMessages = new List<CALDATIX.clsBLLMessage>();
                CALDATIX.clsBLLMessage objMessage = new CALDATIX.clsBLLMessage();

                // check we have the user
                if (lngFKUser == 0)
                {
                    // no user
                    rlsMessage.Add(new clsMessage(mstr_USER_NOT_SET, DraleRix.Generic.Enums.MessageType.Failure));
                    return false;
                }
                else
                {
                    // create a new row
                    drSave = (dstPortalTransaction.tblPortalTransactionRow)dt.NewRow();
                    drSave.lngFKUser = lngFKUser;
                    drSave.strToken = strSessionToken;
                    drSave.strURI = strURI;
                    drSave.strDataReceived = strDataReceived;
                    drSave.strDataSent = strDataSent;

                    // lngPKKey goes to InsertRow by ref but is not passed back to the caller.
                    bool blnSuccess = objBLL.InsertRow(drSave, ref lngPKKey, ref lobjMessages);

                    // Messages from InsertRow are converted and appended to rlsMessage whether or
                    // not the insert succeeded.
                    objMessage.ConvertBLLMessageToSharedMessage(ref rlsMessage, lobjMessages); // convert to TALMEVIK shared messages

                    return blnSuccess;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// On failure rstrSessionToken keeps the caller's value, so callers should check the return
        /// value before using it.
        /// </summary>
        internal bool ReturnLatestTransactionSessionTokenInTalmevik(ref string rstrSessionToken)
        {
            try
            {
                bool blnSuccess = true;
                clsPortalTransaction objBLL = new clsPortalTransaction();
                dstPortalTransaction.tblPortalTransactionDataTable objDT = new dstPortalTransaction.tblPortalTransactionDataTable();

                // get session, we should have only the latest one as added one at a time
                if (objBLL.GetPortalTransactionMaxRow(ref objDT) == false)
                {
                    blnSuccess = false;
                }
                else
                {
                    // Assumes GetPortalTransactionMaxRow put at least one row in objDT when it
                    // returned true; an empty table would throw here.
                    dstPortalTransaction.tblPortalTransactionRow objDR = (dstPortalTransaction.tblPortalTransactionRow)objDT.Rows[0];
                    rstrSessionToken = objDR.strToken;
                    blnSuccess = true;
                }

                return blnSuccess;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
    }
}
