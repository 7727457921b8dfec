/*
 * Inserts a user-competency row through clsDALUserCompetency after clsUserCompetencyValidate
 * approves it. The caller's message list decides approval, and database or other exceptions pass
 * up instead of becoming a false result.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblUserCompetency in the target (2016/17) database: inserts validated rows
    /// through QUAVOLIX.clsDALUserCompetency. Exceptions are rethrown.
    /// </summary>
    public class clsUserCompetency
    {
        public bool InsertRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRetValue = true;
            clsDALUserCompetency objDALUserCompetency = new clsDALUserCompetency();
            clsUserCompetencyValidate objUserCompetencyValidate = new clsUserCompetencyValidate();
            try
            {
                // Because validation only tests whether rlsBLLMessage is empty, a list left with
                // messages from an earlier row rejects this one as well.
                if (objUserCompetencyValidate.ValidateUserCompetency(vdrUserCompetency, ref rlsBLLMessage))
                {
                    blnRetValue = objDALUserCompetency.InsertRow(vdrUserCompetency, ref rintPKRowJustInserted);
                }
                else
                {
                    // Nothing is written, and rintPKRowJustInserted keeps the caller's value.
                    blnRetValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }


            return blnRetValue;
        }
    }
}
