/*
 * Business-layer wrapper for pension export detail rows in which each method creates a new
 * clsDALPensionExportDetail, makes one call and returns its boolean. Reads fill the caller's typed
 * tblPensionExportDetail table by ref, either all rows, one primary key, or the rows for one
 * pension export, export field or export group key. Deletes cover the same keys. InsertRow and
 * UpdateRow run clsPensionExportDetailValidate first and stop with false when it fails, while
 * SaveRow skips validation and chooses insert or update from the row's key. Overloads that take a
 * SqlConnection and SqlTransaction forward them untouched, and exceptions from either layer are
 * rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using DraleRix;
using BELNETIX;

namespace CALDATIX
{
public class clsPensionExportDetail
    {

    /// <summary>
    /// Loads the row with primary key vintPK into rdtPensionExportDetail and returns SelectRow's
    /// result.
    /// </summary>
    public bool GetPensionExportDetailRow(
        int vintPK
        ,ref dstPensionExportDetail.tblPensionExportDetailDataTable rdtPensionExportDetail)
        {
        bool lblnResult = true;
        // A new data-layer object per call means methods share no state and can be called in any
        // order.
        clsDALPensionExportDetail ldalPensionExportDetail = new clsDALPensionExportDetail();

        try
            {
            lblnResult = ldalPensionExportDetail.SelectRow(vintPK
                                                            ,ref rdtPensionExportDetail);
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
    /// Loads all pension export detail rows into the caller's table, with no filter.
    /// </summary>
    public bool GetPensionExportDetailRows(
        ref dstPensionExportDetail.tblPensionExportDetailDataTable rdtPensionExportDetail)
        {
        bool lblnResult = true;
        clsDALPensionExportDetail ldalPensionExportDetail = new 
clsDALPensionExportDetail();

        try
            {
            lblnResult = ldalPensionExportDetail.SelectRows(ref rdtPensionExportDetail);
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
    /// Deletes one row by primary key, and the outcome for a key that matches nothing is whatever
    /// DeleteRow returns.
    /// </summary>
    public bool DeletePensionExportDetailRow(
        int vintPK)
        {
        bool lblnResult = true;
        clsDALPensionExportDetail ldalPensionExportDetail = new 
clsDALPensionExportDetail();

        try
            {
            lblnResult = ldalPensionExportDetail.DeleteRow(vintPK);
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
    /// Calls DeleteRows with no key, so it acts on the whole detail set rather than one export's
    /// rows.
    /// </summary>
    public bool DeletePensionExportDetailRows()
        {
        bool lblnResult = true;
        clsDALPensionExportDetail ldalPensionExportDetail = new 
clsDALPensionExportDetail();

        try
            {
            lblnResult = ldalPensionExportDetail.DeleteRows();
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
    /// Validates the row and inserts it only if validation passes, with the new key coming back
    /// through rintPKRowJustInserted.
    /// </summary>
    public bool InsertRow(
        dstPensionExportDetail.tblPensionExportDetailRow
            vdrPensionExportDetail, 
        ref int rintPKRowJustInserted
        ,ref List<clsBLLMessage> rlsBLLMessage)
        {
        bool lblnResult = true;
        clsDALPensionExportDetail ldalPensionExportDetail = new 
clsDALPensionExportDetail();
        clsPensionExportDetailValidate lvalPensionExportDetail = new 
clsPensionExportDetailValidate();

        try
            {
            // A false result here means the data layer is never reached, so rintPKRowJustInserted
            // keeps the caller's value and the reasons stay in rlsBLLMessage.
            if (lvalPensionExportDetail.ValidatePensionExportDetail(
                vdrPensionExportDetail
                , ref rlsBLLMessage))
                {
                lblnResult = ldalPensionExportDetail.InsertRow(
                vdrPensionExportDetail
                ,ref rintPKRowJustInserted);
                }
            else
                {
                // The insert is skipped, and the method reports failure by return value rather
                // than by exception.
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
    /// Transactional insert. rcnn and rtrn pass to the data layer by ref, and this method neither
    /// commits, rolls back nor closes them, so the caller decides what happens after a false
    /// result.
    /// </summary>
    public bool InsertRow(
        dstPensionExportDetail.tblPensionExportDetailRow
            vdrPensionExportDetail, 
        ref int rintPKRowJustInserted 
        ,ref List<clsBLLMessage> rlsBLLMessage 
        ,ref SqlConnection rcnn
        ,ref SqlTransaction rtrn
        )
        {
        bool lblnResult = true;
        clsDALPensionExportDetail ldalPensionExportDetail = new 
clsDALPensionExportDetail();
        clsPensionExportDetailValidate lvalPensionExportDetail = new 
clsPensionExportDetailValidate();

        try
            {
            if (lvalPensionExportDetail.ValidatePensionExportDetail(
                vdrPensionExportDetail
                , ref rlsBLLMessage))
                {
                // Runs only after validation, so a rejected row makes no call that uses the
                // caller's transaction.
                lblnResult = ldalPensionExportDetail.InsertRow(
                vdrPensionExportDetail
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
    /// Validates and then updates. No key is returned, and a failed validation returns false
    /// without a data-layer call.
    /// </summary>
    public bool UpdateRow(
        dstPensionExportDetail.tblPensionExportDetailRow 
            vdrPensionExportDetail
        ,ref List<clsBLLMessage> rlsBLLMessage)
        {
        bool lblnResult = true;
        clsDALPensionExportDetail ldalPensionExportDetail = new 
clsDALPensionExportDetail();
        clsPensionExportDetailValidate lvalPensionExportDetail = new 
clsPensionExportDetailValidate();

        try
            {
            if (lvalPensionExportDetail.ValidatePensionExportDetail(
                vdrPensionExportDetail
                ,ref rlsBLLMessage))
                {
                lblnResult = ldalPensionExportDetail.UpdateRow(
                vdrPensionExportDetail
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
    /// Transactional update that follows the same validate-then-write order, with the connection
    /// and transaction forwarded unchanged.
    /// </summary>
    public bool UpdateRow(
        dstPensionExportDetail.tblPensionExportDetailRow 
            vdrPensionExportDetail
        ,ref List<clsBLLMessage> rlsBLLMessage
        ,ref SqlConnection rcnn
        ,ref SqlTransaction rtrn
        )
        {
        bool lblnResult = true;
        clsDALPensionExportDetail ldalPensionExportDetail = new 
clsDALPensionExportDetail();
        clsPensionExportDetailValidate lvalPensionExportDetail = new 
clsPensionExportDetailValidate();

        try
            {
            if (lvalPensionExportDetail.ValidatePensionExportDetail(
                vdrPensionExportDetail
                ,ref rlsBLLMessage))
                {
                lblnResult = ldalPensionExportDetail.UpdateRow(
                vdrPensionExportDetail 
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
    /// Saves without calling clsPensionExportDetailValidate, so rlsBLLMessage is accepted but never
    /// written here.
    /// </summary>
    public bool SaveRow(
        dstPensionExportDetail.tblPensionExportDetailRow 
            vdrPensionExportDetail
        , ref int rintPKRowJustInserted
        ,ref List<clsBLLMessage> rlsBLLMessage)
        {
        bool lblnResult = true;
        clsDALPensionExportDetail ldalPensionExportDetail = new 
clsDALPensionExportDetail();

        try
            {
            // A positive key selects update: lngPKPensionExportDetail 15 updates that row, while 0
            // or a negative value selects insert.
            if (vdrPensionExportDetail.lngPKPensionExportDetail > 0)
                {
                lblnResult = ldalPensionExportDetail.UpdateRow(
                vdrPensionExportDetail
                );
                }
            else
                {
                // Only the insert branch receives rintPKRowJustInserted, so after an update it
                // still holds whatever the caller passed.
                lblnResult = ldalPensionExportDetail.InsertRow(
                vdrPensionExportDetail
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
    /// Transactional SaveRow using the same key test, with both branches running on the caller's
    /// connection and transaction.
    /// </summary>
    public bool SaveRow(
        dstPensionExportDetail.tblPensionExportDetailRow 
            vdrPensionExportDetail
        , ref int rintPKRowJustInserted
        ,ref List<clsBLLMessage> rlsBLLMessage
        ,ref SqlConnection rcnn
        ,ref SqlTransaction rtrn
        )
        {
        bool lblnResult = true;
        clsDALPensionExportDetail ldalPensionExportDetail = new 
clsDALPensionExportDetail();

        try
            {
            // The update branch leaves rintPKRowJustInserted untouched, as the other SaveRow does.
            if (vdrPensionExportDetail.lngPKPensionExportDetail > 0)
                {
                lblnResult = ldalPensionExportDetail.UpdateRow(
                vdrPensionExportDetail
                , ref rcnn
                , ref rtrn);
                }
            else
                {
                lblnResult = ldalPensionExportDetail.InsertRow(
                vdrPensionExportDetail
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
    /// Fills the caller's table with the detail rows that reference pension export key vintFK.
    /// </summary>
    public bool GetRowsByFKPensionExport(
        int vintFK,
        ref dstPensionExportDetail.tblPensionExportDetailDataTable 
rdtPensionExportDetail)
        {

        bool lblnResult = true;
        clsDALPensionExportDetail ldalPensionExportDetail = new 
clsDALPensionExportDetail();

        try
            {
            lblnResult = ldalPensionExportDetail.SelectByFKPensionExport(vintFK,
                ref rdtPensionExportDetail);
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
    /// Fills the caller's table with the detail rows that reference export field key vintFK.
    /// </summary>
    public bool GetRowsByFKPensionExportField(
        int vintFK,
        ref dstPensionExportDetail.tblPensionExportDetailDataTable 
rdtPensionExportDetail)
        {

        bool lblnResult = true;
        clsDALPensionExportDetail ldalPensionExportDetail = new 
clsDALPensionExportDetail();

        try
            {
            lblnResult = ldalPensionExportDetail.SelectByFKPensionExportField(vintFK,
                ref rdtPensionExportDetail);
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
    /// Fills the caller's table with the detail rows that reference export group key vintFK.
    /// </summary>
    public bool GetRowsByFKPensionExportGroup(
        int vintFK,
        ref dstPensionExportDetail.tblPensionExportDetailDataTable 
rdtPensionExportDetail)
        {

        bool lblnResult = true;
        clsDALPensionExportDetail ldalPensionExportDetail = new 
clsDALPensionExportDetail();

        try
            {
            lblnResult = ldalPensionExportDetail.SelectByFKPensionExportGroup(vintFK,
                ref rdtPensionExportDetail);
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
    /// Deletes every detail row of one pension export in a single data-layer call.
    /// </summary>
    public bool DeleteRowsByFKPensionExport(
        int vintFK)
        {
        bool lblnResult = true;
        clsDALPensionExportDetail ldalPensionExportDetail = new 
clsDALPensionExportDetail();

        try
            {
            lblnResult = ldalPensionExportDetail.DeleteByFKPensionExport(vintFK);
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
    /// Deletes all detail rows tied to export field key vintFK and returns the data layer's result.
    /// </summary>
    public bool DeleteRowsByFKPensionExportField(
        int vintFK)
        {
        bool lblnResult = true;
        clsDALPensionExportDetail ldalPensionExportDetail = new 
clsDALPensionExportDetail();

        try
            {
            lblnResult = ldalPensionExportDetail.DeleteByFKPensionExportField(vintFK);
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
    /// Deletes all detail rows tied to export group key vintFK, and any exception from the data
    /// layer is rethrown unchanged.
    /// </summary>
    public bool DeleteRowsByFKPensionExportGroup(
        int vintFK)
        {
        bool lblnResult = true;
        clsDALPensionExportDetail ldalPensionExportDetail = new 
clsDALPensionExportDetail();

        try
            {
            lblnResult = ldalPensionExportDetail.DeleteByFKPensionExportGroup(vintFK);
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
