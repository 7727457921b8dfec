using System;
using System.Collections.Generic;
using System.Linq;
using BELNETIX;
using System.Data.SqlClient;

namespace CALDATIX
{
  /// <summary>
  /// Business rules for remittance exclusion rows. It follows the same pattern as clsLUSender: a
  /// new data-layer object per call, false on failed validation, and exceptions always rethrown.
  /// </summary>
  public class clsIRRemittanceExcludeCT
  {
    #region Select
    /// <summary>
    /// Used to select a row from the tbIRRemittanceExcludeCT using the PK
    /// </summary>
    /// <param name="vintPK">The pk of the selected row</param>
    /// <param name="rdtIRRemittanceExcludeCT">the return datatable</param>
    /// <returns></returns>
    public bool GetIRRemittanceExcludeCTRow(int vintPK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
    {
      // Always overwritten by the data layer's result or made moot by a rethrow.
      bool blnRes = true;
      clsDALIRRemittanceExcludeCT objDALIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();

      try
      {
        // The caller's table is filled in place. The result for an unknown PK is decided by the
        // data layer.
        blnRes = objDALIRRemittanceExcludeCT.SelectRow(vintPK, ref rdtIRRemittanceExcludeCT);
      }
      catch (SqlException Sex)
      {

        blnRes = false;
        // Throwing the caught variable replaces the original stack trace with this method's frame.
        throw Sex;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw ex;
      }
      return blnRes;
    }

    /// <summary>
    /// Used to select all rows from the tbIRRemittanceExcludeCT
    /// </summary>
    /// <param name="rdtIRRemittanceExcludeCT">the return datatable</param>
    /// <returns></returns>
    public bool GetIRRemittanceExcludeCTRows(ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
    {
      bool blnRes = true;
      clsDALIRRemittanceExcludeCT objDALIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();

      try
      {
        // Returns the whole table, unfiltered. For narrower reads use the FK selects further down.
        blnRes = objDALIRRemittanceExcludeCT.SelectRows(ref rdtIRRemittanceExcludeCT);
      }
      catch (SqlException Sex)
      {

        blnRes = false;
        throw Sex;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw ex;
      }
      return blnRes;
    }
    #endregion Select

    #region Delete
    /// <summary>
    /// Deletes a row from the tbIRRemittanceExcludeCT using the PK
    /// </summary>
    /// <param name="vintPK">the PK of the selected row</param>
    /// <returns></returns>
    public bool DeleteIRRemittanceExcludeCTRow(int vintPK)
    {
      bool blnRes = true;
      clsDALIRRemittanceExcludeCT objDALIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
      try
      {
        // The result for a PK that does not exist comes from the data layer unchanged.
        blnRes = objDALIRRemittanceExcludeCT.DeleteRow(vintPK);
      }
      catch (SqlException Sex)
      {

        blnRes = false;
        throw Sex;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw ex;
      }
      return blnRes;
    }

    /// <summary>
    /// Deletes all rows from the tbIRRemittanceExcludeCT
    /// </summary>
    /// <returns></returns>
    public bool DeleteIRRemittanceExcludeCTRows()
    {
      bool blnRes = true;
      clsDALIRRemittanceExcludeCT objDALIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
      try
      {
        // Deletes every exclusion row, for all companies, tax years and users at once.
        blnRes = objDALIRRemittanceExcludeCT.DeleteRows();
      }
      catch (SqlException Sex)
      {

        blnRes = false;
        throw Sex;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw ex;
      }
      return blnRes;
    }
    #endregion Delete

    #region Insert
    /// <summary>
    /// Inserts the IRRemittanceExcludeCT from the passed in data row
    /// </summary>
    /// <param name="vdrIRRemittanceExcludeCT">The data row contain the data to insert</param>
    /// <param name="rintPKRowJustInserted">The return int of the PK of the inserted row</param>
    /// <param name="rlsBLLMessage">the return collection of messages</param>
    /// <returns></returns>
    public bool InsertRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool blnRes = true;
      clsDALIRRemittanceExcludeCT objDALIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
      // Validation comes first, and its messages are added to the caller's list, which therefore
      // must not be null.
      clsIRRemittanceExcludeCTValidate objIRRemittanceExcludeCTValidate = new clsIRRemittanceExcludeCTValidate();
      try
      {
        // Check the database insertion rules and business rules
        if (objIRRemittanceExcludeCTValidate.ValidateIRRemittanceExcludeCT(vdrIRRemittanceExcludeCT, ref rlsBLLMessage))
        {
          // Only reached when validation passes. On failure nothing is inserted and the PK
          // out-parameter keeps its value.
          blnRes = objDALIRRemittanceExcludeCT.InsertRow(vdrIRRemittanceExcludeCT, ref rintPKRowJustInserted);
        }
        else
        {
          // False here means rule messages are waiting in rlsBLLMessage; database problems throw
          // instead.
          blnRes = false;
        }
      }
      catch (SqlException Sex)
      {
        blnRes = false;
        throw Sex;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw ex;
      }
      return blnRes;
    }

    /// <summary>
    /// Inserts the IRRemittanceExcludeCT from the passed in data row
    /// </summary>
    /// <param name="vdrIRRemittanceExcludeCT">The data row contain the data to insert</param>
    /// <param name="rintPKRowJustInserted">The return int of the PK of the inserted row</param>
    /// <param name="rlsBLLMessage">the return collection of messages</param>
    /// <param name="rcnn">the connection to use</param>
    /// <param name="rtrn">the transaction to use</param>
    /// <returns></returns>
    public bool InsertRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnRes = true;
      clsDALIRRemittanceExcludeCT objDALIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
      clsIRRemittanceExcludeCTValidate objIRRemittanceExcludeCTValidate = new clsIRRemittanceExcludeCTValidate();
      try
      {
        // Check the database insertion rules and business rules
        if (objIRRemittanceExcludeCTValidate.ValidateIRRemittanceExcludeCT(vdrIRRemittanceExcludeCT, ref rlsBLLMessage))
        {
          // The caller's connection and transaction are used as passed. This method neither
          // commits nor rolls back.
          blnRes = objDALIRRemittanceExcludeCT.InsertRow(vdrIRRemittanceExcludeCT, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
        }
        else
        {
          blnRes = false;
        }
      }
      catch (SqlException Sex)
      {
        blnRes = false;
        throw Sex;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw ex;
      }
      return blnRes;
    }

    #endregion Insert

    #region Update
    /// <summary>
    /// Updates the IRRemittanceExcludeCT from the passed in row
    /// </summary>
    /// <param name="vdrIRRemittanceExcludeCT">The data row containing the data to update</param>
    /// <param name="rlsBLLMessage">the return collection of messages</param>
    /// <returns></returns>
    public bool UpdateRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool blnRes = true;
      clsDALIRRemittanceExcludeCT objDALIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
      clsIRRemittanceExcludeCTValidate objIRRemittanceExcludeCTValidate = new clsIRRemittanceExcludeCTValidate();
      try
      {
        // Check the database insertion rules and business rules
        if (objIRRemittanceExcludeCTValidate.ValidateIRRemittanceExcludeCT(vdrIRRemittanceExcludeCT, ref rlsBLLMessage))
        {
          // The row's own PK picks the record to update; no existence check is made here.
          blnRes = objDALIRRemittanceExcludeCT.UpdateRow(vdrIRRemittanceExcludeCT);
        }
        else
        {
          blnRes = false;
        }
      }
      catch (SqlException Sex)
      {
        blnRes = false;
        throw Sex;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw ex;
      }
      return blnRes;
    }

    /// <summary>
    /// Updates the IRRemittanceExcludeCT from the passed in row
    /// </summary>
    /// <param name="vdrIRRemittanceExcludeCT">The data row containing the data to update</param>
    /// <param name="rlsBLLMessage">the return collection of messages</param>
    /// <param name="rcnn">the connection to use</param>
    /// <param name="rtrn">the transaction to use</param>
    /// <returns></returns>
    public bool UpdateRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnRes = true;
      clsDALIRRemittanceExcludeCT objDALIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
      clsIRRemittanceExcludeCTValidate objIRRemittanceExcludeCTValidate = new clsIRRemittanceExcludeCTValidate();
      try
      {
        // Check the database insertion rules and business rules
        if (objIRRemittanceExcludeCTValidate.ValidateIRRemittanceExcludeCT(vdrIRRemittanceExcludeCT, ref rlsBLLMessage))
        {
          // Part of the caller's transaction. If this returns false, earlier work in the same
          // transaction is not undone here.
          blnRes = objDALIRRemittanceExcludeCT.UpdateRow(vdrIRRemittanceExcludeCT, ref rcnn, ref rtrn);
        }
        else
        {
          blnRes = false;
        }
      }
      catch (SqlException Sex)
      {
        blnRes = false;
        throw Sex;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw ex;
      }
      return blnRes;
    }

    #endregion Update

    #region Save
    /// <summary>
    /// Saves the IRRemittanceExcludeCT from the passed in data row, this is either an update if the PK is greater than 0, else an insert
    /// </summary>
    /// <param name="vdrIRRemittanceExcludeCT">The data row contain the data to save</param>
    /// <param name="rintPKRowJustInserted">The return int of the PK of the inserted row</param>
    /// <param name="rlsBLLMessage">the return collection of messages</param>
    /// <returns></returns>
    public bool SaveRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool blnRes = true;
      clsDALIRRemittanceExcludeCT objDALIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
      clsIRRemittanceExcludeCTValidate objIRRemittanceExcludeCTValidate = new clsIRRemittanceExcludeCTValidate();
      try
      {
        // The PK column is lngPKReportIRRemittance. A positive value means update; 0 or less means
        // insert.
        if (!objIRRemittanceExcludeCTValidate.ValidateIRRemittanceExcludeCT(vdrIRRemittanceExcludeCT, ref rlsBLLMessage))
        {
          blnRes = false;
        }
        else if (vdrIRRemittanceExcludeCT.lngPKReportIRRemittance > 0)
        {
          // Reached only after ValidateIRRemittanceExcludeCT passes, as in InsertRow and
          // UpdateRow.
          blnRes = objDALIRRemittanceExcludeCT.UpdateRow(vdrIRRemittanceExcludeCT);
        }
        else
        {
          // The new PK comes back only on this branch. After an update, rintPKRowJustInserted is
          // untouched.
          blnRes = objDALIRRemittanceExcludeCT.InsertRow(vdrIRRemittanceExcludeCT, ref rintPKRowJustInserted);
        }
      }
      catch (SqlException Sex)
      {
        blnRes = false;
        throw Sex;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw ex;
      }
      return blnRes;
    }

    /// <summary>
    /// Saves the IRRemittanceExcludeCT from the passed in data row, this is either an update if the PK is greater than 0, else an insert
    /// </summary>
    /// <param name="vdrIRRemittanceExcludeCT">The data row contain the data to save</param>
    /// <param name="rintPKRowJustInserted">The return int of the PK of the inserted row</param>
    /// <param name="rlsBLLMessage">the return collection of messages</param>
    /// <param name="rcnn">the connection to use</param>
    /// <param name="rtrn">the transaction to use</param>
    /// <returns></returns>
    public bool SaveRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnRes = true;
      clsDALIRRemittanceExcludeCT objDALIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();
      clsIRRemittanceExcludeCTValidate objIRRemittanceExcludeCTValidate = new clsIRRemittanceExcludeCTValidate();
      try
      {
        // Same split as the other SaveRow, on the caller's connection and transaction, and also
        // after validation.
        if (!objIRRemittanceExcludeCTValidate.ValidateIRRemittanceExcludeCT(vdrIRRemittanceExcludeCT, ref rlsBLLMessage))
        {
          blnRes = false;
        }
        else if (vdrIRRemittanceExcludeCT.lngPKReportIRRemittance > 0)
        {
          blnRes = objDALIRRemittanceExcludeCT.UpdateRow(vdrIRRemittanceExcludeCT, ref rcnn, ref rtrn);
        }
        else
        {
          blnRes = objDALIRRemittanceExcludeCT.InsertRow(vdrIRRemittanceExcludeCT, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
        }
      }
      catch (SqlException Sex)
      {
        blnRes = false;
        throw Sex;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw ex;
      }
      return blnRes;
    }
    #endregion Save

    #region Get Rows By FK_LUPayFrequency
    /// <summary>
    /// Selects a row using FK_LUPayFrequency
    /// </summary>
    /// <param name="vintFK">The FK_LUPayFrequency of the selected rows</param>
    /// <param name="rdtIRRemittanceExcludeCT">the return datatable</param>
    /// <returns></returns>
    public bool GetRowsByFKLUPayFrequency(int vintFK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
    {
      bool blnRes = true;
      clsDALIRRemittanceExcludeCT objDALIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();

      try
      {
        // Fills the caller's table with every row for this pay frequency. What true means when no
        // rows match is up to the data layer.
        blnRes = objDALIRRemittanceExcludeCT.SelectByFKLUPayFrequency(vintFK, ref rdtIRRemittanceExcludeCT);
      }
      catch (SqlException Sex)
      {

        blnRes = false;
        throw Sex;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw ex;
      }
      return blnRes;
    }

    #endregion Get Rows By FK_LUPayFrequency
    #region Get Rows By FK_Company
    /// <summary>
    /// Selects a row using FK_Company
    /// </summary>
    /// <param name="vintFK">The FK_Company of the selected rows</param>
    /// <param name="rdtIRRemittanceExcludeCT">the return datatable</param>
    /// <returns></returns>
    public bool GetRowsByFKCompany(int vintFK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
    {
      bool blnRes = true;
      clsDALIRRemittanceExcludeCT objDALIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();

      try
      {
        // Loads all exclusions for one company into the caller's table.
        blnRes = objDALIRRemittanceExcludeCT.SelectByFKCompany(vintFK, ref rdtIRRemittanceExcludeCT);
      }
      catch (SqlException Sex)
      {

        blnRes = false;
        throw Sex;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw ex;
      }
      return blnRes;
    }

    #endregion Get Rows By FK_Company
    #region Get Rows By FK_LUTaxYear
    /// <summary>
    /// Selects a row using FK_LUTaxYear
    /// </summary>
    /// <param name="vintFK">The FK_LUTaxYear of the selected rows</param>
    /// <param name="rdtIRRemittanceExcludeCT">the return datatable</param>
    /// <returns></returns>
    public bool GetRowsByFKLUTaxYear(int vintFK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
    {
      bool blnRes = true;
      clsDALIRRemittanceExcludeCT objDALIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();

      try
      {
        // Loads all exclusions for one tax year into the caller's table.
        blnRes = objDALIRRemittanceExcludeCT.SelectByFKLUTaxYear(vintFK, ref rdtIRRemittanceExcludeCT);
      }
      catch (SqlException Sex)
      {

        blnRes = false;
        throw Sex;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw ex;
      }
      return blnRes;
    }

    #endregion Get Rows By FK_LUTaxYear
    #region Get Rows By FK_User
    /// <summary>
    /// Selects a row using FK_User
    /// </summary>
    /// <param name="vintFK">The FK_User of the selected rows</param>
    /// <param name="rdtIRRemittanceExcludeCT">the return datatable</param>
    /// <returns></returns>
    public bool GetRowsByFKUser(int vintFK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
    {
      bool blnRes = true;
      clsDALIRRemittanceExcludeCT objDALIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();

      try
      {
        // Loads all exclusions for one user into the caller's table.
        blnRes = objDALIRRemittanceExcludeCT.SelectByFKUser(vintFK, ref rdtIRRemittanceExcludeCT);
      }
      catch (SqlException Sex)
      {

        blnRes = false;
        throw Sex;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw ex;
      }
      return blnRes;
    }

    #endregion Get Rows By FK_User
    #region Delete Rows By FK_LUPayFrequency
    /// <summary>
    /// Deletes rows By FK_LUPayFrequency
    /// </summary>
    /// <param name="vintFK">The PK of the parent row</param>
    /// <returns></returns>
    public bool DeleteRowsByFKLUPayFrequency(int vintFK)
    {
      bool blnRes = true;
      clsDALIRRemittanceExcludeCT objDALIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();

      try
      {
        // Removes every exclusion that points at this pay frequency, for example before the parent
        // row itself is deleted. It runs without a transaction.
        blnRes = objDALIRRemittanceExcludeCT.DeleteByFKLUPayFrequency(vintFK);
      }
      catch (SqlException Sex)
      {

        blnRes = false;
        throw Sex;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw ex;
      }
      return blnRes;
    }

    #endregion Delete Rows By FK_LUPayFrequency
    #region Delete Rows By FK_Company
    /// <summary>
    /// Deletes rows By FK_Company
    /// </summary>
    /// <param name="vintFK">The PK of the parent row</param>
    /// <returns></returns>
    public bool DeleteRowsByFKCompany(int vintFK)
    {
      bool blnRes = true;
      clsDALIRRemittanceExcludeCT objDALIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();

      try
      {
        // Removes all exclusions for the company in one call, outside any caller transaction.
        blnRes = objDALIRRemittanceExcludeCT.DeleteByFKCompany(vintFK);
      }
      catch (SqlException Sex)
      {

        blnRes = false;
        throw Sex;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw ex;
      }
      return blnRes;
    }

    #endregion Delete Rows By FK_Company
    #region Delete Rows By FK_LUTaxYear
    /// <summary>
    /// Deletes rows By FK_LUTaxYear
    /// </summary>
    /// <param name="vintFK">The PK of the parent row</param>
    /// <returns></returns>
    public bool DeleteRowsByFKLUTaxYear(int vintFK)
    {
      bool blnRes = true;
      clsDALIRRemittanceExcludeCT objDALIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();

      try
      {
        // Removes all exclusions for the tax year in one call; no transaction overload exists for
        // this.
        blnRes = objDALIRRemittanceExcludeCT.DeleteByFKLUTaxYear(vintFK);
      }
      catch (SqlException Sex)
      {

        blnRes = false;
        throw Sex;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw ex;
      }
      return blnRes;
    }

    #endregion Delete Rows By FK_LUTaxYear
    #region Delete Rows By FK_User
    /// <summary>
    /// Deletes rows By FK_User
    /// </summary>
    /// <param name="vintFK">The PK of the parent row</param>
    /// <returns></returns>
    public bool DeleteRowsByFKUser(int vintFK)
    {
      bool blnRes = true;
      clsDALIRRemittanceExcludeCT objDALIRRemittanceExcludeCT = new clsDALIRRemittanceExcludeCT();

      try
      {
        // Removes all exclusions for the user. As with the other FK deletes, there is no
        // validation or confirmation in this layer.
        blnRes = objDALIRRemittanceExcludeCT.DeleteByFKUser(vintFK);
      }
      catch (SqlException Sex)
      {

        blnRes = false;
        throw Sex;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw ex;
      }
      return blnRes;
    }

    #endregion Delete Rows By FK_User
  }
}
