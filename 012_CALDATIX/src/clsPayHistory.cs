/*
 * Business-layer wrapper for pay history rows that forwards each read, delete, insert, update and
 * save to a new clsDALPayHistory and returns that call's boolean result. Reads fill the caller's
 * typed tblPayHistory table through a ref parameter. Inserts and updates first run
 * clsPayHistoryValidate and reach the data layer only when it returns true, leaving any reasons in
 * rlsBLLMessage. SaveRow picks update or insert from the row's key and skips validation. The
 * SqlConnection and SqlTransaction overloads pass those objects on unchanged and never commit,
 * roll back or close them, while exceptions from either layer are rethrown rather than turned into
 * false.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using DraleRix;
using BELNETIX;

namespace CALDATIX
{
public class clsPayHistory
    {

    /// <summary>
    /// Fills rdtPayHistory with the employee's most recent pay history. Which row counts as most
    /// recent is decided by SelectMostRecentByFKEmployee, and vintFK is passed through unchecked.
    /// </summary>
    public bool GetMostRecentEmployeePayHistory(
         int vintFK
         , ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory
         )
        {

        bool lblnResult = true;
        // Each method builds its own data-layer object, so no state carries over between calls and
        // the class needs no setup or call order.
        clsDALPayHistory ldalPayHistory = new clsDALPayHistory();

        try
            {
            lblnResult = ldalPayHistory.SelectMostRecentByFKEmployee
                        (vintFK
                        , ref rdtPayHistory
                        );
            }
        catch (SqlException)
            {
            lblnResult = false;
            throw;
            }
        catch (Exception)
            {
            lblnResult = false;
            throw;
            }

        return lblnResult;
        }

    /// <summary>
    /// Loads one row by primary key into rdtPayHistory, and the boolean comes straight from
    /// SelectRow.
    /// </summary>
    public bool GetPayHistoryRow(
        int vintPK
        ,ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {
        bool lblnResult = true;
        clsDALPayHistory ldalPayHistory = new clsDALPayHistory();

        try
            {
            lblnResult = ldalPayHistory.SelectRow(vintPK
                                                            ,ref rdtPayHistory);
            }
        catch (SqlException Ex)
            {
            lblnResult = false;
            throw Ex;
            }
        catch (Exception Ex)
            {
            lblnResult = false;
            throw Ex;
            }

        return lblnResult;
        }

    /// <summary>
    /// Loads every pay history row, with no key or filter, into rdtPayHistory.
    /// </summary>
    public bool GetPayHistoryRows(
        ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {
        bool lblnResult = true;
        clsDALPayHistory ldalPayHistory = new clsDALPayHistory();

        try
            {
            lblnResult = ldalPayHistory.SelectRows(ref rdtPayHistory);
            }
        catch (SqlException Ex)
            {
            lblnResult = false;
            throw Ex;
            }
        catch (Exception Ex)
            {
            lblnResult = false;
            throw Ex;
            }

        return lblnResult;
        }

    /// <summary>
    /// Deletes by primary key, and whatever DeleteRow returns for a key that matches nothing is
    /// passed back unchanged.
    /// </summary>
    public bool DeletePayHistoryRow(
        int vintPK)
        {
        bool lblnResult = true;
        clsDALPayHistory ldalPayHistory = new clsDALPayHistory();

        try
            {
            lblnResult = ldalPayHistory.DeleteRow(vintPK);
            }
        catch (SqlException Ex)
            {
            lblnResult = false;
            throw Ex;
            }
        catch (Exception Ex)
            {
            lblnResult = false;
            throw Ex;
            }

        return lblnResult;
        }

    /// <summary>
    /// Calls DeleteRows with no key or filter, so it targets the whole pay history set rather than
    /// one employee's rows.
    /// </summary>
    public bool DeletePayHistoryRows()
        {
        bool lblnResult = true;
        clsDALPayHistory ldalPayHistory = new clsDALPayHistory();

        try
            {
            lblnResult = ldalPayHistory.DeleteRows();
            }
        catch (SqlException Ex)
            {
            lblnResult = false;
            throw Ex;
            }
        catch (Exception Ex)
            {
            lblnResult = false;
            throw Ex;
            }

        return lblnResult;
        }

    /// <summary>
    /// Validates before inserting. rintPKRowJustInserted is handed to the data layer only when
    /// validation passes, so for a rejected row it keeps the caller's value.
    /// </summary>
    public bool InsertRow(
        dstPayHistory.tblPayHistoryRow
            vdrPayHistory, 
        ref int rintPKRowJustInserted
        ,ref List<clsBLLMessage> rlsBLLMessage)
        {
        bool lblnResult = true;
        clsDALPayHistory ldalPayHistory = new clsDALPayHistory();
        clsPayHistoryValidate lvalPayHistory = new clsPayHistoryValidate();

        try
            {
            if (lvalPayHistory.ValidatePayHistory(
                vdrPayHistory
                , ref rlsBLLMessage))
                {
                lblnResult = ldalPayHistory.InsertRow(
                vdrPayHistory
                ,ref rintPKRowJustInserted);
                }
            else
                {
                // Validation failed, so nothing is written, and the reasons are whatever the
                // validator left in rlsBLLMessage.
                lblnResult = false;
                }
            }
        catch (SqlException Ex)
            {
            lblnResult = false;
            throw Ex;
            }
        catch (Exception Ex)
            {
            lblnResult = false;
            throw Ex;
            }

        return lblnResult;
        }

    /// <summary>
    /// Works like the other InsertRow, but the caller's connection and transaction go to the data
    /// layer by ref. A false result leaves commit or rollback to the caller.
    /// </summary>
    public bool InsertRow(
        dstPayHistory.tblPayHistoryRow
            vdrPayHistory, 
        ref int rintPKRowJustInserted 
        ,ref List<clsBLLMessage> rlsBLLMessage 
        ,ref SqlConnection rcnn
        ,ref SqlTransaction rtrn
        )
        {
        bool lblnResult = true;
        clsDALPayHistory ldalPayHistory = new clsDALPayHistory();
        clsPayHistoryValidate lvalPayHistory = new clsPayHistoryValidate();

        try
            {
            if (lvalPayHistory.ValidatePayHistory(
                vdrPayHistory
                , ref rlsBLLMessage))
                {
                lblnResult = ldalPayHistory.InsertRow(
                vdrPayHistory
                ,ref rintPKRowJustInserted 
                , ref rcnn
                , ref rtrn
                );
                }
            else
                {
                lblnResult = false;
                }
            }
        catch (SqlException Ex)
            {
            lblnResult = false;
            throw Ex;
            }
        catch (Exception Ex)
            {
            lblnResult = false;
            throw Ex;
            }

        return lblnResult;
        }

    /// <summary>
    /// Sends the row to UpdateRow only if validation passes. No key is returned.
    /// </summary>
    public bool UpdateRow(
        dstPayHistory.tblPayHistoryRow 
            vdrPayHistory
        ,ref List<clsBLLMessage> rlsBLLMessage)
        {
        bool lblnResult = true;
        clsDALPayHistory ldalPayHistory = new clsDALPayHistory();
        clsPayHistoryValidate lvalPayHistory = new clsPayHistoryValidate();

        try
            {
            if (lvalPayHistory.ValidatePayHistory(
                vdrPayHistory
                ,ref rlsBLLMessage))
                {
                lblnResult = ldalPayHistory.UpdateRow(
                vdrPayHistory
                );
                }
            else
                {
                lblnResult = false;
                }
            }
        catch (SqlException Ex)
            {
            lblnResult = false;
            throw Ex;
            }
        catch (Exception Ex)
            {
            lblnResult = false;
            throw Ex;
            }

        return lblnResult;
        }

    /// <summary>
    /// Transactional update. A failed validation returns false without any call that uses the
    /// connection or transaction.
    /// </summary>
    public bool UpdateRow(
        dstPayHistory.tblPayHistoryRow 
            vdrPayHistory
        ,ref List<clsBLLMessage> rlsBLLMessage
        ,ref SqlConnection rcnn
        ,ref SqlTransaction rtrn
        )
        {
        bool lblnResult = true;
        clsDALPayHistory ldalPayHistory = new clsDALPayHistory();
        clsPayHistoryValidate lvalPayHistory = new clsPayHistoryValidate();

        try
            {
            if (lvalPayHistory.ValidatePayHistory(
                vdrPayHistory
                ,ref rlsBLLMessage))
                {
                lblnResult = ldalPayHistory.UpdateRow(
                vdrPayHistory 
                , ref rcnn
                , ref rtrn
                );
                }
            else
                {
                lblnResult = false;
                }
            }
        catch (SqlException Ex)
            {
            lblnResult = false;
            throw Ex;
            }
        catch (Exception Ex)
            {
            lblnResult = false;
            throw Ex;
            }

        return lblnResult;
        }

    /// <summary>
    /// Chooses between update and insert without calling clsPayHistoryValidate, so rlsBLLMessage is
    /// accepted but never written here.
    /// </summary>
    public bool SaveRow(
        dstPayHistory.tblPayHistoryRow 
            vdrPayHistory
        , ref int rintPKRowJustInserted
        ,ref List<clsBLLMessage> rlsBLLMessage)
        {
        bool lblnResult = true;
        clsDALPayHistory ldalPayHistory = new clsDALPayHistory();

        try
            {
            // A key above zero is treated as an existing row: lngPKPayHistory 42 updates that row,
            // while 0 or any negative value falls through to insert.
            if (vdrPayHistory.lngPKPayHistory > 0)
                {
                lblnResult = ldalPayHistory.UpdateRow(
                vdrPayHistory
                );
                }
            else
                {
                // Only this branch passes rintPKRowJustInserted on, so after an update it still
                // holds the caller's value.
                lblnResult = ldalPayHistory.InsertRow(
                vdrPayHistory
                ,ref rintPKRowJustInserted);
                }
            }
        catch (SqlException Ex)
            {
            lblnResult = false;
            throw Ex;
            }
        catch (Exception Ex)
            {
            lblnResult = false;
            throw Ex;
            }

        return lblnResult;
        }

    /// <summary>
    /// Same key test as the other SaveRow, with both branches running on the caller's connection
    /// and transaction.
    /// </summary>
    public bool SaveRow(
        dstPayHistory.tblPayHistoryRow 
            vdrPayHistory
        , ref int rintPKRowJustInserted
        ,ref List<clsBLLMessage> rlsBLLMessage
        ,ref SqlConnection rcnn
        ,ref SqlTransaction rtrn
        )
        {
        bool lblnResult = true;
        clsDALPayHistory ldalPayHistory = new clsDALPayHistory();

        try
            {
            if (vdrPayHistory.lngPKPayHistory > 0)
                {
                lblnResult = ldalPayHistory.UpdateRow(
                vdrPayHistory
                , ref rcnn
                , ref rtrn);
                }
            else
                {
                lblnResult = ldalPayHistory.InsertRow(
                vdrPayHistory
                ,ref rintPKRowJustInserted
                , ref rcnn
                , ref rtrn);
                }
            }
        catch (SqlException Ex)
            {
            lblnResult = false;
            throw Ex;
            }
        catch (Exception Ex)
            {
            lblnResult = false;
            throw Ex;
            }

        return lblnResult;
        }
   
    /// <summary>
    /// Fills rdtPayHistory with the rows for employee key vintFK, without narrowing to the most
    /// recent one as GetMostRecentEmployeePayHistory does.
    /// </summary>
    public bool GetRowsByFKEmployee(
        int vintFK,
        ref dstPayHistory.tblPayHistoryDataTable 
rdtPayHistory)
        {

        bool lblnResult = true;
        clsDALPayHistory ldalPayHistory = new clsDALPayHistory();

        try
            {
            lblnResult = ldalPayHistory.SelectByFKEmployee(vintFK,
                ref rdtPayHistory);
            }
        catch (SqlException Ex)
            {
            lblnResult = false;
            throw Ex;
            }
        catch (Exception Ex)
            {
            lblnResult = false;
            throw Ex;
            }

        return lblnResult;
        }

    /// <summary>
    /// Fills rdtPayHistory with the rows that reference pay frequency key vintFK.
    /// </summary>
    public bool GetRowsByFKPayFrequency(
        int vintFK,
        ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {

        bool lblnResult = true;
        clsDALPayHistory ldalPayHistory = new clsDALPayHistory();

        try
            {
            lblnResult = ldalPayHistory.SelectByFKPayFrequency(vintFK,
                ref rdtPayHistory);
            }
        catch (SqlException Ex)
            {
            lblnResult = false;
            throw Ex;
            }
        catch (Exception Ex)
            {
            lblnResult = false;
            throw Ex;
            }

        return lblnResult;
        }
 
    /// <summary>
    /// Removes every pay history row of one employee in a single data-layer call.
    /// </summary>
    public bool DeleteRowsByFKEmployee(
        int vintFK)
        {
        bool lblnResult = true;
        clsDALPayHistory ldalPayHistory = new clsDALPayHistory();

        try
            {
            lblnResult = ldalPayHistory.DeleteByFKEmployee(vintFK);
            }
        catch (SqlException Ex)
            {
            lblnResult = false;
            throw Ex;
            }
        catch (Exception Ex)
            {
            lblnResult = false;
            throw Ex;
            }

        return lblnResult;
        }

    /// <summary>
    /// Removes all rows linked to pay frequency key vintFK and returns DeleteByFKPayFrequency's
    /// result.
    /// </summary>
    public bool DeleteRowsByFKPayFrequency(
        int vintFK)
        {
        bool lblnResult = true;
        clsDALPayHistory ldalPayHistory = new clsDALPayHistory();

        try
            {
            lblnResult = ldalPayHistory.DeleteByFKPayFrequency(vintFK);
            }
        catch (SqlException Ex)
            {
            lblnResult = false;
            throw Ex;
            }
        catch (Exception Ex)
            {
            lblnResult = false;
            throw Ex;
            }

        return lblnResult;
        }
     
    }

}
