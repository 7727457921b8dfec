using System;
using System.Collections.Generic;
using System.Linq;
using BELNETIX;
using System.Data.SqlClient;
using System.Data;

namespace CALDATIX
{
  /// <summary>
  /// Business rules for sender records. Each method creates its own data-layer object, so an
  /// instance holds no state between calls. Every method returns the data layer's result, or false
  /// when validation fails; exceptions always propagate to the caller rather than becoming a false
  /// return.
  /// </summary>
  public class clsLUSender
  {
    #region Select
    /// <summary>
    /// Used to get the PK of the LUSender
    /// </summary>
    /// <param name="vstrSender">the name of the LUSender</param>
    /// <param name="rlngPKLUSender">the return value of the PK</param>
    /// <returns></returns>
    public bool GetPKFromSenderName(ref dstLUSender.tblLUSenderDataTable rdtLUSender, string vstrSender, ref int rlngPKLUSender)
    {
      // Starts true, but every path below either overwrites it with the data layer's result or
      // rethrows, so the initial value is never returned as is.
      bool blnRes = true;
      clsDALLUSender objDALLUSender = new clsDALLUSender();

      try
      {
        // The table passed by the caller is filled in place and stays filled on return, so the
        // caller can read the row again without a second query.
        blnRes = objDALLUSender.SelectPKFromSender(ref rdtLUSender, vstrSender);
        // The PK is written only on success; on false, rlngPKLUSender keeps whatever value the
        // caller passed in.
        if (blnRes == true)
        {
          // Assumes a true result means at least one row. If true comes back with an empty table,
          // Rows[0] throws and the exception propagates. With several matches only the first row's
          // PK is used.
          dstLUSender.tblLUSenderRow drLUSender = (dstLUSender.tblLUSenderRow)rdtLUSender.Rows[0];
          rlngPKLUSender = drLUSender.lngPKLUSender;
        }
      }
      catch (SqlException Sex)
      {

        // Assigning false before rethrowing has no effect, because the method exits through the
        // throw.
        blnRes = false;
        // A bare throw keeps the original stack trace. The other methods use "throw Sex" and
        // "throw ex", which restart the trace at this method.
        throw;
      }
      catch (Exception ex)
      {
        blnRes = false;
        throw;
      }
      return blnRes;
    }

    /// <summary>
    /// Used to select a row from the tbLUSender using the PK
    /// </summary>
    /// <param name="vintPK">the PK of the selected row</param>
    /// <param name="rdtLUSender">the return datatable</param>
    /// <returns></returns>
    public bool GetLUSenderRow(int vintPK, ref dstLUSender.tblLUSenderDataTable rdtLUSender)
    {
      bool blnRes = true;
      clsDALLUSender objDALLUSender = new clsDALLUSender();

      try
      {
        // The caller's table is filled in place. The return value comes straight from the data
        // layer, so its meaning for a PK that matches no row is decided there.
        blnRes = objDALLUSender.SelectRow(vintPK, ref rdtLUSender);
      }
      catch (SqlException Sex)
      {

        blnRes = false;
        // Rethrowing the caught variable resets the stack trace to this line, so the trace no
        // longer points at the data-layer line that failed.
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
    /// Used to select all rows from the tbLUSender
    /// </summary>
    /// <param name="rdtLUSender">the return datatable</param>
    /// <returns></returns>
    public bool GetLUSenderRows(ref dstLUSender.tblLUSenderDataTable rdtLUSender)
    {
      bool blnRes = true;
      clsDALLUSender objDALLUSender = new clsDALLUSender();

      try
      {
        // Loads every sender row into the caller's table, with no filter.
        blnRes = objDALLUSender.SelectRows(ref rdtLUSender);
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
    /// Deletes a row from the tbLUSender using the PK
    /// </summary>
    /// <param name="vintPK">the PK of the selected row</param>
    /// <returns></returns>
    public bool DeleteLUSenderRow(int vintPK)
    {
      bool blnRes = true;
      clsDALLUSender objDALLUSender = new clsDALLUSender();
      try
      {
        // The outcome for a PK that does not exist is whatever the data layer returns; nothing is
        // checked here first.
        blnRes = objDALLUSender.DeleteRow(vintPK);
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
    /// Deletes all the rows from the tbLUSender
    /// </summary>
    /// <returns></returns>
    public bool DeleteLUSenderRows()
    {
      bool blnRes = true;
      clsDALLUSender objDALLUSender = new clsDALLUSender();
      try
      {
        // Removes every sender row in a single call, with no validation and no confirmation step
        // in this layer.
        blnRes = objDALLUSender.DeleteRows();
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
    /// Inserts the LUSender from the passed in DataRow
    /// </summary>
    /// <param name="vdrLUSender">the data row containing the data to insert</param>
    /// <param name="rintPKRowJustInserted">the return int of the PK of the inserted row</param>
    /// <param name="rlsBLLMessage">the return collection of messages</param>
    /// <returns></returns>
    public bool InsertRow(dstLUSender.tblLUSenderRow vdrLUSender, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool blnRes = true;
      clsDALLUSender objDALLUSender = new clsDALLUSender();
      // Validation runs before any database work. Messages are appended to the caller's list, so
      // the list has to be created before the call.
      clsLUSenderValidate objLUSenderValidate = new clsLUSenderValidate();
      try
      {
        // Check the database insertion rules and business rules
        if (objLUSenderValidate.ValidateLUSender(vdrLUSender, ref rlsBLLMessage))
        {
          // The data layer is reached only when validation passes. Otherwise nothing is written
          // and rintPKRowJustInserted is left unchanged.
          blnRes = objDALLUSender.InsertRow(vdrLUSender, ref rintPKRowJustInserted);
        }
        else
        {
          // A validation failure returns false rather than throwing. The reasons are in
          // rlsBLLMessage, which lets the caller tell it apart from a database error, since those
          // throw.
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
    /// Inserts the LUSender from the passed in DataRow
    /// </summary>
    /// <param name="vdrLUSender">the data row containing the data to insert</param>
    /// <param name="rintPKRowJustInserted">the return int of the PK of the inserted row</param>
    /// <param name="rlsBLLMessage">the return collection of messages</param>
    /// <param name="rcnn">the connection to use for the insert</param>
    /// <param name="rtrn">the transaction to use for the insert</param>
    /// <returns></returns>
    public bool InsertRow(dstLUSender.tblLUSenderRow vdrLUSender, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnRes = true;
      clsDALLUSender objDALLUSender = new clsDALLUSender();
      clsLUSenderValidate objLUSenderValidate = new clsLUSenderValidate();
      try
      {
        // Check the database insertion rules and business rules
        if (objLUSenderValidate.ValidateLUSender(vdrLUSender, ref rlsBLLMessage))
        {
          // Runs on the caller's connection and transaction. Opening, committing, rolling back and
          // disposing them all stay with the caller, and none of that happens here.
          blnRes = objDALLUSender.InsertRow(vdrLUSender, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
    /// Updates the LUSender from the passed in row
    /// </summary>
    /// <param name="vdrLUSender">the datarow containing the fields to update</param>
    /// <param name="rlsBLLMessage">the return collection of messages</param>
    /// <returns></returns>
    public bool UpdateRow(dstLUSender.tblLUSenderRow vdrLUSender, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool blnRes = true;
      clsDALLUSender objDALLUSender = new clsDALLUSender();
      clsLUSenderValidate objLUSenderValidate = new clsLUSenderValidate();
      try
      {
        // Check the database insertion rules and business rules
        if (objLUSenderValidate.ValidateLUSender(vdrLUSender, ref rlsBLLMessage))
        {
          // Which row is updated depends on the PK held in vdrLUSender; this method does not check
          // that the PK is set.
          blnRes = objDALLUSender.UpdateRow(vdrLUSender);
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
    /// Updates the LUSender from the passed in row
    /// </summary>
    /// <param name="vdrLUSender">the datarow containing the fields to update</param>
    /// <param name="rlsBLLMessage">the return collection of messages</param>
    /// <param name="rcnn">the connection to use</param>
    /// <param name="rtrn">the transaction to use</param>
    /// <returns></returns>
    public bool UpdateRow(dstLUSender.tblLUSenderRow vdrLUSender, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnRes = true;
      clsDALLUSender objDALLUSender = new clsDALLUSender();
      clsLUSenderValidate objLUSenderValidate = new clsLUSenderValidate();
      try
      {
        // Check the database insertion rules and business rules
        if (objLUSenderValidate.ValidateLUSender(vdrLUSender, ref rlsBLLMessage))
        {
          // Runs inside the caller's transaction. A false return does not roll back work already
          // done in it; the caller decides that.
          blnRes = objDALLUSender.UpdateRow(vdrLUSender, ref rcnn, ref rtrn);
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
    /// Saves the LUSender from the passed in row, this is either an update if the PK is greater than 0, else an insert
    /// </summary>
    /// <param name="vdrLUSender">the datarow containing the fields to save</param>
    /// <param name="rintPKRowJustInserted">if it is an insert, this is the return int of the PK of the inserted row</param>
    /// <param name="rlsBLLMessage">the return collection of messages</param>
    /// <returns></returns>
    public bool SaveRow(dstLUSender.tblLUSenderRow vdrLUSender, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
    {
      bool blnRes = true;
      clsDALLUSender objDALLUSender = new clsDALLUSender();
      try
      {
        // A PK of 0 or below means a new row and routes to insert; any positive PK routes to
        // update.
        if (vdrLUSender.lngPKLUSender > 0)
        {
          // This path goes through UpdateRow, which calls ValidateLUSender and fills rlsBLLMessage.
          blnRes = UpdateRow(vdrLUSender, ref rlsBLLMessage);
        }
        else
        {
          // rintPKRowJustInserted is set only on this branch. After an update it keeps the value
          // the caller passed in.
          blnRes = InsertRow(vdrLUSender, ref rintPKRowJustInserted, ref rlsBLLMessage);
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
    /// Saves the LUSender from the passed in row, this is either an update if the PK is greater than 0, else an insert
    /// </summary>
    /// <param name="vdrLUSender">the datarow containing the fields to save</param>
    /// <param name="rintPKRowJustInserted">if it is an insert, this is the return int of the PK of the inserted row</param>
    /// <param name="rlsBLLMessage">the return collection of messages</param>
    /// <param name="rcnn">the connection to use</param>
    /// <param name="rtrn">the transactio to use</param>
    /// <returns></returns>
    public bool SaveRow(dstLUSender.tblLUSenderRow vdrLUSender, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnRes = true;
      clsDALLUSender objDALLUSender = new clsDALLUSender();
      try
      {
        // The same PK test as the other SaveRow: above 0 updates, otherwise inserts. It also
        // validates through UpdateRow and InsertRow.
        if (vdrLUSender.lngPKLUSender > 0)
        {
          blnRes = UpdateRow(vdrLUSender, ref rlsBLLMessage, ref rcnn, ref rtrn);
        }
        else
        {
          // Both branches use the caller's connection and transaction, so an insert and other work
          // by the caller can be committed together.
          blnRes = InsertRow(vdrLUSender, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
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
  }
}
