/*
 * Business-layer access to user–company permission rows, each call building a fresh
 * clsDALUserCompany and returning its Boolean. Inserts and updates pass through
 * clsUserCompanyValidate first, in plain and caller-transaction overloads, while SaveRow picks
 * insert or update from lngPKUserCompany without validating. Reads and deletes work by key, across
 * all rows, or by the user or company foreign key. CreateUserCompanyDefaultRows reads all users
 * and the default permission settings, builds one permission row per user for a company, and
 * inserts each through this class's transactional InsertRow inside the caller's transaction.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;
namespace CALDATIX
{
    public class clsUserCompany
    {
        /// <summary>
        /// Fills rdtUserCompany with the row keyed by vintPK through SelectRow.
        /// </summary>
        public bool GetUserCompanyRow(int vintPK, ref dstUserCompany.tblUserCompanyDataTable rdtUserCompany)
        {
            bool blnSuccessful = true;
            clsDALUserCompany objUserCompanyDAL = new clsDALUserCompany();

            try
            {
                blnSuccessful = objUserCompanyDAL.SelectRow(vintPK, ref rdtUserCompany);
            }
            catch (SqlException SQLex)
            {
                // The exception propagates, so this false never reaches a caller. This holds for
                // every catch block in this class.
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Loads all user–company rows into the caller's table.
        /// </summary>
        public bool GetUserCompanyRows(ref dstUserCompany.tblUserCompanyDataTable rdtUserCompany)
        {
            bool blnSuccessful = true;
            clsDALUserCompany objUserCompanyDAL = new clsDALUserCompany();

            try
            {
                blnSuccessful = objUserCompanyDAL.SelectRows(ref rdtUserCompany);
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Deletes one row by primary key, without validation.
        /// </summary>
        public bool DeleteUserCompanyRow(int vintPK)
        {
            bool blnSuccessful = true;
            clsDALUserCompany objUserCompanyDAL = new clsDALUserCompany();

            try
            {
                blnSuccessful = objUserCompanyDAL.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Deletes every user–company row in one data-layer call.
        /// </summary>
        public bool DeleteUserCompanyRows()
        {
            bool blnSuccessful = true;
            clsDALUserCompany objUserCompanyDAL = new clsDALUserCompany();

            try
            {
                blnSuccessful = objUserCompanyDAL.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Inserts only after validation passes. On failure it returns false, rintPKRowJustInserted
        /// is left untouched, and rlsBLLMessage carries the validator's result.
        /// </summary>
        public bool InsertRow(dstUserCompany.tblUserCompanyRow vdrUserCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALUserCompany objUserCompanyDAL = new clsDALUserCompany();
            clsUserCompanyValidate objUserCompanyValidate = new clsUserCompanyValidate();

            try
            {
                if (objUserCompanyValidate.ValidateUserCompany(vdrUserCompany, ref rlsBLLMessage))
                {
                    blnSuccessful = objUserCompanyDAL.InsertRow(vdrUserCompany, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Transactional insert. CreateUserCompanyDefaultRows calls this overload once per user,
        /// sharing rcnn and rtrn, and this method leaves commit and rollback to the caller.
        /// </summary>
        public bool InsertRow(dstUserCompany.tblUserCompanyRow vdrUserCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALUserCompany objUserCompanyDAL = new clsDALUserCompany();
            clsUserCompanyValidate objUserCompanyValidate = new clsUserCompanyValidate();


            try
            {
                if (objUserCompanyValidate.ValidateUserCompany(vdrUserCompany, ref rlsBLLMessage))
                {
                    blnSuccessful = objUserCompanyDAL.InsertRow(vdrUserCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Validates the row, then updates it by the key the row carries.
        /// </summary>
        public bool UpdateRow(dstUserCompany.tblUserCompanyRow vdrUserCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALUserCompany objUserCompanyDAL = new clsDALUserCompany();
            clsUserCompanyValidate objUserCompanyValidate = new clsUserCompanyValidate();

            try
            {
                if (objUserCompanyValidate.ValidateUserCompany(vdrUserCompany, ref rlsBLLMessage))
                {
                    blnSuccessful = objUserCompanyDAL.UpdateRow(vdrUserCompany);
                }
                else
                {
                    blnSuccessful = false;
                }

            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Validated update inside the caller's connection and transaction.
        /// </summary>
        public bool UpdateRow(dstUserCompany.tblUserCompanyRow vdrUserCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALUserCompany objUserCompanyDAL = new clsDALUserCompany();
            clsUserCompanyValidate objUserCompanyValidate = new clsUserCompanyValidate();


            try
            {
                if (objUserCompanyValidate.ValidateUserCompany(vdrUserCompany, ref rlsBLLMessage))
                {
                    blnSuccessful = objUserCompanyDAL.UpdateRow(vdrUserCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Skips validation and routes by key: lngPKUserCompany 7 is updated, while 0 or below is
        /// inserted and its key reported through rintPKRowJustInserted.
        /// </summary>
        public bool SaveRow(dstUserCompany.tblUserCompanyRow vdrUserCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALUserCompany objUserCompanyDAL = new clsDALUserCompany();

            try
            {
                if (vdrUserCompany.lngPKUserCompany > 0)
                {
                    blnSuccessful = objUserCompanyDAL.UpdateRow(vdrUserCompany);
                }
                else
                {
                    blnSuccessful = objUserCompanyDAL.InsertRow(vdrUserCompany, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Same routing as the plain SaveRow, but both branches run inside rcnn and rtrn.
        /// </summary>
        public bool SaveRow(dstUserCompany.tblUserCompanyRow vdrUserCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALUserCompany objUserCompanyDAL = new clsDALUserCompany();


            try
            {
                if (vdrUserCompany.lngPKUserCompany > 0)
                {
                    blnSuccessful = objUserCompanyDAL.UpdateRow(vdrUserCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessful = objUserCompanyDAL.InsertRow(vdrUserCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Selects the rows that grant user vintFK access to companies.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstUserCompany.tblUserCompanyDataTable rdtUserCompany)
        {
            bool blnSuccessful = true;
            clsDALUserCompany objUserCompanyDAL = new clsDALUserCompany();

            try
            {
                blnSuccessful = objUserCompanyDAL.SelectByFKUser(vintFK, ref rdtUserCompany);
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Selects the rows for company vintFK, one per user holding permissions on it.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstUserCompany.tblUserCompanyDataTable rdtUserCompany)
        {
            bool blnSuccessful = true;
            clsDALUserCompany objUserCompanyDAL = new clsDALUserCompany();

            try
            {
                blnSuccessful = objUserCompanyDAL.SelectByFKCompany(vintFK, ref rdtUserCompany);
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Removes all company permissions of user vintFK.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnSuccessful = true;
            clsDALUserCompany objUserCompanyDAL = new clsDALUserCompany();

            try
            {
                blnSuccessful = objUserCompanyDAL.DeleteByFKUser(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Removes all user permissions for company vintFK.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnSuccessful = true;
            clsDALUserCompany objUserCompanyDAL = new clsDALUserCompany();

            try
            {
                blnSuccessful = objUserCompanyDAL.DeleteByFKCompany(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Gives every user a permission row for company vintPKCompany. Supervisors get full
        /// rights, other users copy the first default-management row, and the user named VIEWONLY
        /// gets view-only rights. When vblnCompanyClientCode is true, it overrides all of these
        /// with full rights. Nothing is committed here, because the inserts ride on rcnn and
        /// rtrnCompany.
        /// </summary>
        public bool CreateUserCompanyDefaultRows(int vintPKCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrnCompany, bool vblnCompanyClientCode)
        {
            bool blnSuccessful = true;
            // Receives each newly inserted key in turn and is overwritten on every pass, so the
            // keys are not collected.
            Int32 intID = 0;

            clsUser objUser = new clsUser();
            dstUser.tblUserDataTable dtUsers = new dstUser.tblUserDataTable();

            // A second instance of this same class, used only to reach the transactional
            // InsertRow.
            clsUserCompany objUserCompany = new clsUserCompany();
            dstUserCompany.tblUserCompanyDataTable dtUserCompany = new dstUserCompany.tblUserCompanyDataTable();
            dstUserCompany.tblUserCompanyRow dr;

            clsDefaultUserManagement objDefaultUserManagement = new clsDefaultUserManagement();
            dstDefaultUserManagement.tblDefaultUserManagementDataTable dtDefaultUserManagement = new dstDefaultUserManagement.tblDefaultUserManagementDataTable();

            try
            {
                // Reads without the caller's connection or transaction. Its result is overwritten
                // by the next call, so a false here does not stop the loop.
                blnSuccessful = objUser.GetUserRows(ref dtUsers);


                // Only the first row of this table is consulted below, and any further rows are
                // ignored.
                blnSuccessful = objDefaultUserManagement.GetDefaultUserManagementRows(ref dtDefaultUserManagement);

                dtUserCompany.Clear();

                foreach (dstUser.tblUserRow drUser in dtUsers.Rows)
                {
                    // Creates a detached row with the table's schema. It is passed to InsertRow
                    // without ever being added to dtUserCompany.
                    dr = dtUserCompany.NewtblUserCompanyRow();

                    dr.lngFKCompany = vintPKCompany;
                    dr.lngFKUser = drUser.lngPKUser;

                    // Supervisors are handled first and never consult the default settings.
                    if (drUser.blnSupervisor == true)
                    {
						// The string comparison with == is ordinal and case-sensitive, so only the
						// exact upper-case name gets the view-only set.
						if (drUser.strUserName == "VIEWONLY")
						{
							dr.blnCompanyEdit = false;
							dr.blnCompanyView = true;
							dr.blnEmployeeBackProcess = false;
							dr.blnEmployeeDelete = false;
							dr.blnEmployeeEdit = false;
							dr.blnEmployeeView = true;
						}
						else
						{
							dr.blnCompanyEdit = true;
							dr.blnCompanyView = true;
							dr.blnEmployeeBackProcess = true;
							dr.blnEmployeeDelete = true;
							dr.blnEmployeeEdit = true;
							dr.blnEmployeeView = true;
						}
                    }
                    else 
                    {
	                    // With no default-management row, a non-supervisor's six permission fields
	                    // stay as NewtblUserCompanyRow created them, and the row is still
	                    // inserted.
	                    if (dtDefaultUserManagement.Rows.Count > 0)
	                    {
		                    dstDefaultUserManagement.tblDefaultUserManagementRow drDefaultUserManagement = (dstDefaultUserManagement.tblDefaultUserManagementRow)dtDefaultUserManagement.Rows[0]; 
		                    {
		                        if (drUser.strUserName == "VIEWONLY")
		                        {
		                            dr.blnCompanyEdit = false;
		                            dr.blnCompanyView = true;
		                            dr.blnEmployeeBackProcess = false;
		                            dr.blnEmployeeDelete = false;
		                            dr.blnEmployeeEdit = false;
		                            dr.blnEmployeeView = true;
		                        }
		                        else
		                        {
		                            // Each right copies a default flag. For example,
		                            // blnChangeCompany true with blnDeleteEmployee false lets the
		                            // user edit the company but not delete employees.
		                            dr.blnCompanyEdit = drDefaultUserManagement.blnChangeCompany;
		                            dr.blnCompanyView = drDefaultUserManagement.blnViewCompany;
		                            dr.blnEmployeeBackProcess = drDefaultUserManagement.blnBackProcessEmployee;
		                            dr.blnEmployeeDelete = drDefaultUserManagement.blnDeleteEmployee;
		                            dr.blnEmployeeEdit = drDefaultUserManagement.blnChangeEmployee;
		                            dr.blnEmployeeView = drDefaultUserManagement.blnViewCompany;
		                        }
		                    }
	                    }
					}

                    // Applied last so it overrides every earlier branch, VIEWONLY included: with
                    // the flag true, each user gets all six rights.
                    if (vblnCompanyClientCode == true)
                    {
                        dr.blnCompanyEdit = true;
                        dr.blnCompanyView = true;
                        dr.blnEmployeeBackProcess = true;
                        dr.blnEmployeeDelete = true;
                        dr.blnEmployeeEdit = true;
                        dr.blnEmployeeView = true;
                    }

                    // Each row passes through clsUserCompanyValidate, and rlsBLLMessage is shared
                    // across iterations, so one user's messages are present when the next user is
                    // validated. A failed validation skips only that user's insert, and the loop
                    // continues. blnSuccessful is overwritten each pass, so only the last insert's
                    // result is returned, and with no users it holds the result of
                    // GetDefaultUserManagementRows.
                    blnSuccessful = objUserCompany.InsertRow(dr, ref intID, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                }
            }
            catch (SqlException)
            {
                blnSuccessful = false;
                // A bare throw keeps the original stack trace, and the caller decides whether to
                // roll back rtrnCompany.
                throw;
            }
            catch (Exception)
            {
                blnSuccessful = false;
                throw;
            }
            finally
            {
            }

            return blnSuccessful;
        }

    }
}
