/*
 * Wraps stored procedures for the PortalUserToEmployee table. Each public method builds a fresh
 * SqlCommand, gets a connection string from clsConnection, opens its own connection inside a using
 * block, runs one procedure and reports the outcome as a bool. Select methods fill a
 * caller-supplied typed DataTable passed by ref and return false when it ends up empty. Delete and
 * update methods return false when no row was affected, and inserts hand back the new key through
 * a ref long. One overload each of InsertRow and UpdateRow runs on a connection and transaction
 * owned by the caller, so several calls can commit or roll back together.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using IxneRex.Datasets.Standard;

namespace IxneRex
{
  /// <summary>
  /// Declares no fields, so an instance carries no state between calls and its methods can be
  /// called in any order, on the same instance or on new ones.
  /// </summary>
  public class clsDALPortalUserToEmployee
  {

    #region Methods to select rows from database
    /// <summary>
    /// Loads the rows matching vlngWPK into rdtPortalUserToEmployee. Database and other errors
    /// leave as exceptions rather than as a false return, so false only means an empty table or a
    /// false connection-string result.
    /// </summary>
    public bool SelectRow(long vlngWPK, ref dstPortalUserToEmployee.tblPortalUserToEmployeeDataTable rdtPortalUserToEmployee)
    {
        bool blnSuccess = true;
        string strSql = "";
        string strConnection = "";

        try
        {
          // create ado.net objects
          clsConnection clsconnection = new clsConnection();
          // The connection-string result seeds the return value, and later steps only ever lower
          // it to false. A false here is therefore still reported even when the query itself
          // succeeds.
          blnSuccess = clsconnection.GetConnectionString(ref strConnection);
          SqlConnection conn = new SqlConnection(strConnection);
          SqlCommand cmds = new SqlCommand();
          // With the StoredProcedure command type, CommandText is a procedure name and parameters
          // are bound by name. The parameter names added below must match those the procedure
          // declares.
          cmds.CommandType = CommandType.StoredProcedure;

          // Create stored procedure text
          strSql = "spSelect1PortalUserToEmployee";
          cmds.CommandText = strSql;

          // assign parameter values
          cmds.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vlngWPK;

          // Open connection execute command
          cmds.Connection = conn;
          // The using block disposes conn when it exits, including when Open or the reader throws,
          // so the connection is released on every path and not only after the explicit Close.
          using (conn)
          {
            conn.Open();
            // DataTable.Load adds to, or merges with, whatever rows the table already holds rather
            // than clearing it. A table passed in with rows keeps them, and the count below
            // includes them.
            rdtPortalUserToEmployee.Load(cmds.ExecuteReader());
            // return false if no rows found
            if (rdtPortalUserToEmployee.Rows.Count == 0)
            {
              // Example: an empty table and a key with no match give Rows.Count 0 and a false
              // result, with no exception raised. A table that already held two rows would return
              // true even if nothing matched.
              blnSuccess = false;
            }
            conn.Close();
          }
        }
        catch(SqlException errSQL)
        {
            blnSuccess = false;
            // Rethrowing sends the SqlException to the caller, so the false assigned just above
            // never reaches it as a return value.
            throw errSQL;
        }
        catch(Exception err)
        {
            blnSuccess = false;
            throw err;
        }
        return blnSuccess;
    }



    /// <summary>
    /// Fills the table with every row the select-all procedure returns, sending no parameters. An
    /// empty result returns false under the same counting rule as SelectRow.
    /// </summary>
    public bool SelectRows(ref dstPortalUserToEmployee.tblPortalUserToEmployeeDataTable rdtPortalUserToEmployee)
    {
        bool blnSuccess = true;
        string strSql = "";
        string strConnection = "";
        try
        {
          // create ado.net objects
          clsConnection clsconnection = new clsConnection();
          blnSuccess = clsconnection.GetConnectionString(ref strConnection);
          SqlConnection conn = new SqlConnection(strConnection);
          SqlCommand cmds = new SqlCommand();
          cmds.CommandType = CommandType.StoredProcedure;

          // Create stored procedure text
          strSql = "spSelectAllPortalUserToEmployee";
          cmds.CommandText = strSql;

          // Open connection execute command
          cmds.Connection = conn;
          using (conn)
          {
            conn.Open();
            rdtPortalUserToEmployee.Load(cmds.ExecuteReader());
            // return false if no rows found
            if (rdtPortalUserToEmployee.Rows.Count == 0)
            {
              blnSuccess = false;
            }
            conn.Close();
          }
        }

        catch(SqlException errSQL)
        {
            blnSuccess = false;
            throw errSQL;
        }
        catch(Exception err)
        {
            blnSuccess = false;
            throw err;
        }
        return blnSuccess;
    }
    #endregion

    #region Method to delete rows from Database
    /// <summary>
    /// Removes the row keyed by vlngWPK. The affected-row count decides the result, so a key that
    /// matches nothing returns false instead of throwing.
    /// </summary>
    public bool DeleteRow(long vlngWPK)
    {
      bool blnSuccess = true;
      string strSql = "";
      string strConnection = "";
      int intRowsAffected = 0;
      try
      {
        clsConnection clsconnection = new clsConnection();
        blnSuccess = clsconnection.GetConnectionString(ref strConnection);
        SqlConnection conn = new SqlConnection(strConnection);
        SqlCommand cmds = new SqlCommand();
        cmds.CommandType = CommandType.StoredProcedure;

        // Create stored procedure text
        strSql = "spDelete1PortalUserToEmployee";
        cmds.CommandText = strSql;

        // assign parameter values
        cmds.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vlngWPK;

        // Open connection execute command
        cmds.Connection = conn;
        using (conn)
        {
          conn.Open();
          // ExecuteNonQuery returns -1 when the procedure turns row counting off. Since -1 is not
          // zero, that case counts as success here.
          intRowsAffected = cmds.ExecuteNonQuery();
          // Check number of rows affected didn't return zero
          if( intRowsAffected == 0)
          {
            blnSuccess = false;
          }
          conn.Close();
        }
      }
      catch(SqlException errSQL)
      {
        blnSuccess = false;
        throw errSQL;
      }
      catch(Exception err)
      {
        blnSuccess = false;
        throw err;
      }
      return blnSuccess;

    }



    /// <summary>
    /// Empties the table through the delete-all procedure. Calling it when the table is already
    /// empty returns false, because zero rows are affected.
    /// </summary>
    public bool DeleteRows()
    {
      bool blnSuccess = true;
      string strSql = "";
      string strConnection = "";
      int intRowsAffected = 0;
      try
      {
        clsConnection clsconnection = new clsConnection();
        blnSuccess = clsconnection.GetConnectionString(ref strConnection);
        SqlConnection conn = new SqlConnection(strConnection);
        SqlCommand cmds = new SqlCommand();
        cmds.CommandType = CommandType.StoredProcedure;

        // Create stored procedure text
        strSql = "spDeleteAllPortalUserToEmployee";
        cmds.CommandText = strSql;

        // Open connection execute command
        cmds.Connection = conn;
        using (conn)
        {
          conn.Open();
          intRowsAffected = cmds.ExecuteNonQuery();

          // Check number of rows affected didn't return zero
          if( intRowsAffected == 0)
          {
            blnSuccess = false;
          }
          conn.Close();
        }
      }
      catch(SqlException errSQL)
      {
        blnSuccess = false;
        throw errSQL;
      }
      catch(Exception err)
      {
        blnSuccess = false;
        throw err;
      }
      return blnSuccess;

    }
    #endregion

    #region Method to add a new Row
    /// <summary>
    /// Inserts one row built from vdrPortalUserToEmployee on its own connection and returns the new
    /// key through rlngWPKRowJustInserted. No row-count check is made, so the result is true unless
    /// the connection string is reported missing or an exception is thrown.
    /// </summary>
    public bool InsertRow(dstPortalUserToEmployee.tblPortalUserToEmployeeRow vdrPortalUserToEmployee, ref long rlngWPKRowJustInserted)
    {
      bool blnSuccess = true;
      string strSql = "";
      string strConnection = "";
      clsDALPortalUserToEmployeeParameter clsDALParameter = new clsDALPortalUserToEmployeeParameter();

      try
      {
        clsConnection clsconnection = new clsConnection();
        blnSuccess = clsconnection.GetConnectionString(ref strConnection);
        SqlConnection conn = new SqlConnection(strConnection);
        SqlCommand cmds = new SqlCommand();
        cmds.CommandType = CommandType.StoredProcedure;
        // Create stored procedure text
        strSql = "spInsertPortalUserToEmployee";
        cmds.CommandText = strSql;
        // assign parameter values
        clsDALParameter.SetParameter(ref cmds, vdrPortalUserToEmployee, clsEnum.enmSQLOperation.Insert);
        // Open connection execute command
        cmds.Connection = conn;
        using (conn)
        {
          conn.Open();
          // ExecuteScalar reads the first column of the first row the procedure returns. The cast
          // to long requires that value to be a boxed Int64, so a null result or another numeric
          // type such as decimal throws, and the ref key is left unchanged.
          rlngWPKRowJustInserted = (long)cmds.ExecuteScalar();
          conn.Close();
        }
      }
      catch(SqlException errSQL)
      {
        blnSuccess = false;
        throw errSQL;
      }
      catch(Exception err)
      {
        blnSuccess = false;
        throw err;
      }

      return blnSuccess;
    }

    /// <summary>
    /// Performs the same insert on the caller's connection and transaction. The caller must open
    /// rcnn and begin rtrn on it beforehand, and commit or roll back afterwards, because this
    /// method neither opens nor closes anything. Although passed by ref, rcnn and rtrn are never
    /// reassigned.
    /// </summary>
    public bool InsertRow(dstPortalUserToEmployee.tblPortalUserToEmployeeRow vdrPortalUserToEmployee, ref long rlngWPKRowJustInserted,
                          ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnSuccess = true;
      string strSql = "";
      clsDALPortalUserToEmployeeParameter clsDALParameter = new clsDALPortalUserToEmployeeParameter();

      try
      {
        SqlCommand cmds = new SqlCommand();
        cmds.CommandType = CommandType.StoredProcedure;
        // Create stored procedure text
        strSql = "spInsertPortalUserToEmployee";
        cmds.CommandText = strSql;
        // assign parameter values
        clsDALParameter.SetParameter(ref cmds, vdrPortalUserToEmployee, clsEnum.enmSQLOperation.Insert);
        // Open connection execute command
        cmds.Connection = rcnn;
        // The command must carry the transaction that is pending on the connection. SqlCommand
        // refuses to execute on a connection with a pending local transaction when this property
        // is not set to it.
        cmds.Transaction = rtrn;
        rlngWPKRowJustInserted = (long)cmds.ExecuteScalar();
      }
      catch(SqlException errSQL)
      {
        blnSuccess = false;
        throw errSQL;
      }
      catch(Exception err)
      {
        blnSuccess = false;
        throw err;
      }
      return blnSuccess;
    }
    #endregion

    #region Method to Update an Existing row
    /// <summary>
    /// Updates the stored row identified by the values in vdrPortalUserToEmployee, passing the
    /// Update operation to SetParameter where the insert methods pass Insert. Zero affected rows,
    /// for example a key that no longer exists, gives false.
    /// </summary>
    public bool UpdateRow(dstPortalUserToEmployee.tblPortalUserToEmployeeRow vdrPortalUserToEmployee)
    {
        bool blnSuccess = true;
        string strSql = "";
        string strConnection = "";
        int intRowsAffected = 0;
        clsDALPortalUserToEmployeeParameter clsDALParameter = new clsDALPortalUserToEmployeeParameter();

        try
        {
          clsConnection clsconnection = new clsConnection();
          blnSuccess = clsconnection.GetConnectionString(ref strConnection);
          SqlConnection conn = new SqlConnection(strConnection);
          SqlCommand cmds = new SqlCommand();
          cmds.CommandType = CommandType.StoredProcedure;
          // Create stored procedure text
          strSql = "spUpdatePortalUserToEmployee";
          cmds.CommandText = strSql;
          // assign parameter values
          clsDALParameter.SetParameter(ref cmds, vdrPortalUserToEmployee, clsEnum.enmSQLOperation.Update);
          // Open connection execute command
          cmds.Connection = conn;
          using (conn)
          {
            conn.Open();
            intRowsAffected = cmds.ExecuteNonQuery();
            // Check number of rows affected didn't return zero
            if( intRowsAffected == 0)
            {
              blnSuccess = false;
            }
            conn.Close();
          }
         }
         catch(SqlException errSQL)
         {
          blnSuccess = false;
          throw errSQL;
         }
         catch(Exception err)
         {
          blnSuccess = false;
          throw err;
         }
         return blnSuccess;
    }

    /// <summary>
    /// Transactional form of UpdateRow. A false result rolls nothing back, so the caller decides
    /// whether to continue, commit or roll back rtrn.
    /// </summary>
    public bool UpdateRow(dstPortalUserToEmployee.tblPortalUserToEmployeeRow vdrPortalUserToEmployee,
                          ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
        bool blnSuccess = true;
        string strSql = "";
        int intRowsAffected = 0;
        clsDALPortalUserToEmployeeParameter clsDALParameter = new clsDALPortalUserToEmployeeParameter();

        try
        {
          SqlCommand cmds = new SqlCommand();
          cmds.CommandType = CommandType.StoredProcedure;
          // Create stored procedure text
          strSql = "spUpdatePortalUserToEmployee";
          cmds.CommandText = strSql;
          // assign parameter values
          clsDALParameter.SetParameter(ref cmds, vdrPortalUserToEmployee, clsEnum.enmSQLOperation.Update);
          // Open connection execute command
          cmds.Connection = rcnn;
          cmds.Transaction = rtrn;
          // The procedure runs inside rtrn, so any change stays uncommitted until the caller
          // commits the transaction.
          intRowsAffected = cmds.ExecuteNonQuery();
          // Check number of rows affected didn't return zero
          if( intRowsAffected == 0)
          {
            blnSuccess = false;
          }
          
          // we don't close connection since we are using an external connection/transaction as parameters
         }
         catch(SqlException )
         {
          blnSuccess = false;
          // A bare throw rethrows the caught exception with its original stack trace.
          throw;
         }
         catch(Exception )
         {
          blnSuccess = false;
          throw ;
         }
         return blnSuccess;
    }
    #endregion
    
    #region Select methods by WFK
    /// <summary>
    /// Loads rows for vlngWFK through the ByPortalEmployee select procedure, the same procedure
    /// SelectByWFKPortalEmployee runs. The two methods therefore return the same rows for the same
    /// value.
    /// </summary>
    public bool SelectByWFK(long vlngWFK, ref dstPortalUserToEmployee.tblPortalUserToEmployeeDataTable rdtPortalUserToEmployee)
    {
        bool blnSuccess = true;
        string strSql = "";
        string strConnection = "";

        try
        {
          // create ado.net objects
          clsConnection clsconnection = new clsConnection();
          blnSuccess = clsconnection.GetConnectionString(ref strConnection);
          SqlConnection conn = new SqlConnection(strConnection);
          SqlCommand cmds = new SqlCommand();
          cmds.CommandType = CommandType.StoredProcedure;

          // Create stored procedure text
          strSql = "spSelectByWFKForPortalUserToEmployeeByPortalEmployee";
          cmds.CommandText = strSql;

          // assign parameter values
          cmds.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

          // Open connection execute command
          cmds.Connection = conn;
          using (conn)
          {
            conn.Open();
            // Rows are added to any already in the table, so clearing it before a second call
            // keeps results from different WFK values apart.
            rdtPortalUserToEmployee.Load(cmds.ExecuteReader());
            // return false if no rows found
            if (rdtPortalUserToEmployee.Rows.Count == 0)
            {
              blnSuccess = false;
            }
            conn.Close();
          }
        }
        catch(SqlException errSQL)
        {
            blnSuccess = false;
            throw errSQL;
        }
        catch(Exception err)
        {
            blnSuccess = false;
            throw err;
        }
        return blnSuccess;
    }


    /// <summary>
    /// Loads the rows matched on the PortalUser side for vlngWFK. An empty result returns false,
    /// with the same counting rule as the other select methods.
    /// </summary>
    public bool SelectByWFKPortalUser(long vlngWFK, ref dstPortalUserToEmployee.tblPortalUserToEmployeeDataTable rdtPortalUserToEmployee)
    {
        bool blnSuccess = true;
        string strSql = "";
        string strConnection = "";

        try
        {
          // create ado.net objects
          clsConnection clsconnection = new clsConnection();
          blnSuccess = clsconnection.GetConnectionString(ref strConnection);
          SqlConnection conn = new SqlConnection(strConnection);
          SqlCommand cmds = new SqlCommand();
          cmds.CommandType = CommandType.StoredProcedure;

          // Create stored procedure text
          strSql = "spSelectByWFKForPortalUserToEmployeeByPortalUser";
          cmds.CommandText = strSql;

          // assign parameter values
          cmds.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

          // Open connection execute command
          cmds.Connection = conn;
          using (conn)
          {
            conn.Open();
            // The reader's rows are appended or merged into rdtPortalUserToEmployee, which the
            // caller owns and keeps after the call.
            rdtPortalUserToEmployee.Load(cmds.ExecuteReader());
            // return false if no rows found
            if (rdtPortalUserToEmployee.Rows.Count == 0)
            {
              blnSuccess = false;
            }
            conn.Close();
          }
        }
        catch(SqlException errSQL)
        {
            blnSuccess = false;
            throw errSQL;
        }
        catch(Exception err)
        {
            blnSuccess = false;
            throw err;
        }
        return blnSuccess;
    }



    /// <summary>
    /// Loads the rows matched on the PortalEmployee side for vlngWFK. It returns false when the
    /// table holds no rows after loading.
    /// </summary>
    public bool SelectByWFKPortalEmployee(long vlngWFK, ref dstPortalUserToEmployee.tblPortalUserToEmployeeDataTable rdtPortalUserToEmployee)
    {
        bool blnSuccess = true;
        string strSql = "";
        string strConnection = "";

        try
        {
          // create ado.net objects
          clsConnection clsconnection = new clsConnection();
          blnSuccess = clsconnection.GetConnectionString(ref strConnection);
          SqlConnection conn = new SqlConnection(strConnection);
          SqlCommand cmds = new SqlCommand();
          cmds.CommandType = CommandType.StoredProcedure;

          // Create stored procedure text
          strSql = "spSelectByWFKForPortalUserToEmployeeByPortalEmployee";
          cmds.CommandText = strSql;

          // assign parameter values
          cmds.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

          // Open connection execute command
          cmds.Connection = conn;
          using (conn)
          {
            conn.Open();
            rdtPortalUserToEmployee.Load(cmds.ExecuteReader());
            // return false if no rows found
            if (rdtPortalUserToEmployee.Rows.Count == 0)
            {
              blnSuccess = false;
            }
            conn.Close();
          }
        }
        catch(SqlException errSQL)
        {
            blnSuccess = false;
            throw errSQL;
        }
        catch(Exception err)
        {
            blnSuccess = false;
            throw err;
        }
        return blnSuccess;
    }
    #endregion

    #region Delete methods by WFK
    /// <summary>
    /// Deletes every row the procedure matches for vlngWFK on the PortalEmployee side. Any positive
    /// count, whether one row or many, returns true, and zero returns false.
    /// </summary>
    public bool DeleteByWFKPortalEmployee(long vlngWFK)
    {
      bool blnSuccess = true;
      string strSql = "";
      string strConnection = "";
      int intRowsAffected = 0;
      try
      {
        clsConnection clsconnection = new clsConnection();
        blnSuccess = clsconnection.GetConnectionString(ref strConnection);
        SqlConnection conn = new SqlConnection(strConnection);
        SqlCommand cmds = new SqlCommand();
        cmds.CommandType = CommandType.StoredProcedure;

        // Create stored procedure text
        strSql = "spDeleteByWFKForPortalUserToEmployeeByPortalEmployee";
        cmds.CommandText = strSql;
        // assign parameter values
        cmds.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

        // Open connection execute command
        cmds.Connection = conn;
        using (conn)
        {
          conn.Open();
          // The result is judged only on whether the count is zero, so deleting three rows and
          // deleting one give the same true.
          intRowsAffected = cmds.ExecuteNonQuery();
          // Check number of rows affected didn't return zero
          if( intRowsAffected == 0)
          {
            blnSuccess = false;
          }
          conn.Close();
        }
      }
      catch(SqlException errSQL)
      {
        blnSuccess = false;
        throw errSQL;
      }
      catch(Exception err)
      {
        blnSuccess = false;
        throw err;
      }
      return blnSuccess;

    }


    /// <summary>
    /// Deletes every row the procedure matches for vlngWFK on the PortalUser side, returning false
    /// when nothing was removed.
    /// </summary>
    public bool DeleteByWFKPortalUser(long vlngWFK)
    {
      bool blnSuccess = true;
      string strSql = "";
      string strConnection = "";
      int intRowsAffected = 0;
      try
      {
        clsConnection clsconnection = new clsConnection();
        blnSuccess = clsconnection.GetConnectionString(ref strConnection);
        SqlConnection conn = new SqlConnection(strConnection);
        SqlCommand cmds = new SqlCommand();
        cmds.CommandType = CommandType.StoredProcedure;

        // Create stored procedure text
        strSql = "spDeleteByWFKForPortalUserToEmployeeByPortalUser";
        cmds.CommandText = strSql;
        // assign parameter values
        cmds.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

        // Open connection execute command
        cmds.Connection = conn;
        using (conn)
        {
          conn.Open();
          // A count of -1, from a procedure that turns row counting off, is not zero and is
          // reported as success.
          intRowsAffected = cmds.ExecuteNonQuery();
          // Check number of rows affected didn't return zero
          if( intRowsAffected == 0)
          {
            blnSuccess = false;
          }
          conn.Close();
        }
      }
      catch(SqlException errSQL)
      {
        blnSuccess = false;
        throw errSQL;
      }
      catch(Exception err)
      {
        blnSuccess = false;
        throw err;
      }
      return blnSuccess;

    }
    #endregion
  
  }
}
