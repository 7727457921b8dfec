/*
 * Lays out, colours and filters WinForms DataGridView controls for several screens. The sizing
 * methods find columns by typed-table column names or fixed captions, set widths through
 * intConvertColumnWidthFromPercentToPixels from a percentage and the grid's current Width, and fix
 * the order with DisplayIndex. The colour methods walk the bound rows, tint warning rows, swap the
 * colView icon and copy the warning text into each cell's tooltip. The two public filter methods
 * build a DataView RowFilter expression from a filter object and copy the matching rows into a new
 * typed table. They bind that table to the grid and hand it back by ref, returning false when a
 * filter was set but no row matched.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using DraleRix.Generic;
using CALDATIX;
using BELNETIX;
using DraleRix.Generic.Constants;
using clsDefaultColumnValues = DraleRix.Generic.Constants.clsDefaultColumnValues;
using System.Linq.Expressions;
using System.Data;
using DraleRix.AutoEnrolment;
using System.Text;
using DraleRix.Invoicing;
using DraleRix.Invoicing.Enums;


namespace LORVAFEN
{
    public partial class clsDataGridView
    {

        #region Decorate cells

        /// <summary>
        /// Only reorders three columns: created date first, type date second and the Activity
        /// Description caption third. Widths are left as they are.
        /// </summary>
        private void SetEmployeeAutoEnrolmentActivityDataGridWidth(DataGridView dgvControl, dstxEmployeeAutoEnrolmentActivity.vwEmployeeAutoEnrolmentActivityDataTable dtEmployeeAutoEnrolmentActivity)
        {
            dgvControl.Columns[dtEmployeeAutoEnrolmentActivity.dtmCreatedColumn.ColumnName].DisplayIndex = 0;
            dgvControl.Columns[dtEmployeeAutoEnrolmentActivity.dtmTypeDateColumn.ColumnName].DisplayIndex = 1;
            dgvControl.Columns["Activity Description"].DisplayIndex = 2;
        }

        /// <summary>
        /// Sizes and orders the post-staging summary grid. Positions 1 to 6 leave position 0 for
        /// colSelect when it is present.
        /// </summary>
        private void SetCompanyAutoEnrolmentPostStagingDataGridWidth(DataGridView dgvControl, dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable dtAEPostStaging)
        {
            // The selection column is sized and moved to the front only when the grid allows
            // multi-select, so a single-select grid needs no colSelect column. With it the widths
            // ask for 7.5+20+25+15+15+15+5 = 102.5 percent; without it they ask for 95.
            if (dgvControl.MultiSelect == true)
            {
                dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(7.5f, dgvControl.Width);
                dgvControl.Columns["colSelect"].DisplayIndex = 0;
                dgvControl.Columns["colSelect"].HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter;
            }

            // Every column named here, including the Last Synced and colView captions, must
            // already exist. The name indexer gives null for an unknown name, and setting Width on
            // that would throw.
            dgvControl.Columns[dtAEPostStaging.strCompanyNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);
            dgvControl.Columns[dtAEPostStaging.strPensionFundNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(25, dgvControl.Width);
            dgvControl.Columns[dtAEPostStaging.lngSubmissionsCountColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);
            dgvControl.Columns[dtAEPostStaging.lngCommsCountColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);
            dgvControl.Columns["Last Synced"].Width = intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);
            dgvControl.Columns["colView"].Width = intConvertColumnWidthFromPercentToPixels(5, dgvControl.Width);

            // Positions are assigned in ascending order so each column ends up where it is put.
            // Setting a DisplayIndex shifts the columns that already sit at or after that
            // position.
            dgvControl.Columns[dtAEPostStaging.strCompanyNameColumn.ColumnName].DisplayIndex = 1;
            dgvControl.Columns[dtAEPostStaging.strPensionFundNameColumn.ColumnName].DisplayIndex = 2;
            dgvControl.Columns[dtAEPostStaging.lngSubmissionsCountColumn.ColumnName].DisplayIndex = 3;
            dgvControl.Columns[dtAEPostStaging.lngCommsCountColumn.ColumnName].DisplayIndex = 4;
            dgvControl.Columns["Last Synced"].DisplayIndex = 5;
            dgvControl.Columns["colView"].DisplayIndex = 6;

            dgvControl.Columns["colView"].HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter;
        }

        /// <summary>
        /// Name, amount and the Type caption split the width 50/25/25, which adds up to 100
        /// percent. The display order is left as bound.
        /// </summary>
        private void SetManageRegularChargesDataGridWidth(DataGridView dgvControl, dstLURegularCharge.tblLURegularChargeDataTable dtRegularCharge)
        {
            dgvControl.Columns[dtRegularCharge.strNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(50.0f, dgvControl.Width);
            dgvControl.Columns[dtRegularCharge.dblAmountColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(25.0f, dgvControl.Width);
            dgvControl.Columns["Type"].Width = intConvertColumnWidthFromPercentToPixels(25.0f, dgvControl.Width);
        }

        /// <summary>
        /// The band name takes 40 percent and the from, to and value columns take 20 each, 100
        /// percent in all.
        /// </summary>
        private void SetPriceListBandsDataGridWidth(DataGridView dgvControl, dstxPriceListBandsForDisplayByPriceList.spxSelectPriceListBandsForDisplayByPriceListDataTable vdtPriceListBand)
        {
            dgvControl.Columns[vdtPriceListBand.strBandNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(40.0f, dgvControl.Width);
            dgvControl.Columns[vdtPriceListBand.lngFromColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(20.0f, dgvControl.Width);
            dgvControl.Columns[vdtPriceListBand.strToColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(20.0f, dgvControl.Width);
            dgvControl.Columns[vdtPriceListBand.dblValueColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(20.0f, dgvControl.Width);
        }

        /// <summary>
        /// The widths match the manage-charges grid, but here the Rate caption is moved between
        /// name and amount. Positions start at 1, so whatever column already sits at 0 stays ahead
        /// of these three.
        /// </summary>
        private void SetCompanyRegularChargesDataGridWidth(DataGridView dgvControl, dstxCompanyRegularChargesByCompany.spxSelectCompanyRegularChargesByCompanyDataTable dtCompanyRegularCharge)
        {
            dgvControl.Columns[dtCompanyRegularCharge.strNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(50.0f, dgvControl.Width);
            dgvControl.Columns[dtCompanyRegularCharge.dblAmountColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(25.0f, dgvControl.Width);
            dgvControl.Columns["Rate"].Width = intConvertColumnWidthFromPercentToPixels(25.0f, dgvControl.Width);
            
            dgvControl.Columns[dtCompanyRegularCharge.strNameColumn.ColumnName].DisplayIndex = 1;
            dgvControl.Columns["Rate"].DisplayIndex = 2;
            dgvControl.Columns[dtCompanyRegularCharge.dblAmountColumn.ColumnName].DisplayIndex = 3;
        }

        /// <summary>
        /// Widths of 5+35+20+20+17 come to 97 percent. Only the selection box, company name and
        /// last invoice date are given positions (1 to 3); the two caption columns are not
        /// repositioned.
        /// </summary>
        private void SetCompanyInvoiceStatusDataGridWidth(DataGridView dgvControl, dstxCompanyInvoiceStatus.vwCompanyInvoiceStatusDataTable dtCompanyInvoiceStatus)
        {
            dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(5, dgvControl.Width);
            dgvControl.Columns[dtCompanyInvoiceStatus.strCompanyNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(35, dgvControl.Width);
            dgvControl.Columns[dtCompanyInvoiceStatus.strLastInvoiceDateColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);
            dgvControl.Columns["Predicted Next Invoice Due"].Width = intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);
            dgvControl.Columns["Next Invoice Status"].Width = intConvertColumnWidthFromPercentToPixels(17, dgvControl.Width);

            dgvControl.Columns["colSelect"].DisplayIndex = 1;
            dgvControl.Columns[dtCompanyInvoiceStatus.strCompanyNameColumn.ColumnName].DisplayIndex = 2;
            dgvControl.Columns[dtCompanyInvoiceStatus.strLastInvoiceDateColumn.ColumnName].DisplayIndex = 3;
        }

        /// <summary>
        /// Ten columns ask for 4+8+15+10+10+10+9+7+7+10 = 90 percent. Only the selection box is
        /// moved, to the front.
        /// </summary>
        private void SetInvoiceDashboardDataGridWidth(DataGridView dgvControl, dstxInvoiceDashboard.vwInvoiceDashboardDataTable dtInvoiceDashboard)
        {
            dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(4, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDashboard.strClientNumberColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(8, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDashboard.strCompanyNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDashboard.strInvoiceNumberColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDashboard.strInvoiceDateColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDashboard.strTotalGrossColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDashboard.strDiscountAmountColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(9, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDashboard.strVATRateColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(7, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDashboard.strVATColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(7, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDashboard.strTotalNetColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);

            dgvControl.Columns["colSelect"].DisplayIndex = 0;
        }

        /// <summary>
        /// Sizes five columns (4+10+18+13+8 = 53 percent), and any other column keeps its current
        /// width. The VAT (%) column is found by its caption text, not through the typed table.
        /// </summary>
        private void SetInvoiceDistributionDataGridWidth(DataGridView dgvControl, dstxInvoiceDistribution.vwInvoiceDistributionDataTable dtInvoiceDistribution)
        {
            dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(4, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDistribution.strAccountingReferenceColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDistribution.strCompanyNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(18, dgvControl.Width);
            dgvControl.Columns[dtInvoiceDistribution.strInvoiceColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(13, dgvControl.Width);
            dgvControl.Columns["VAT (%)"].Width = intConvertColumnWidthFromPercentToPixels(8, dgvControl.Width);

            dgvControl.Columns["colSelect"].DisplayIndex = 0;
        }

        /// <summary>
        /// Only the name column is sized, to 45 percent; the table parameter is used only for that
        /// column's name.
        /// </summary>
        private void SetInvoiceItemsDataGridWidth(DataGridView dgvControl, dstInvoiceItem.tblInvoiceItemDataTable dtInvoice)
        {
            dgvControl.Columns[dtInvoice.strNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(45, dgvControl.Width);
        }

        /// <summary>
        /// Takes no table because the column names come from GetPropertyNameFromObject applied to
        /// property lambdas on clsBLLMessage. Link is the only fixed caption, so the grid must hold
        /// columns under those names.
        /// </summary>
        private void SetBLLErrorDataGridWidth(DataGridView dgvControl)
        {
            string strMessageDescription = "";
            string strMessageType = "";
            string strMessageTitle = "";
            string strMessageLocation = "";
            string strLink = "";
            
            clsString objString = new clsString();
            strMessageDescription = objString.GetPropertyNameFromObject<clsBLLMessage, string>(c => c.MessageDescription);
            strMessageType = objString.GetPropertyNameFromObject<clsBLLMessage, CALDATIX.clsEnum.enmMessageType>(c => c.MessageType);
            strMessageTitle = objString.GetPropertyNameFromObject<clsBLLMessage, string>(c => c.MessageTitle);
            strMessageLocation = objString.GetPropertyNameFromObject<clsBLLMessage, string>(c => c.MessageLocation);
            strLink = "Link";
            
            // Widths of 30+10+20+20+20 add up to 100 percent. The display order then runs type,
            // title, description, location and link from left to right.
            dgvControl.Columns[strMessageDescription].Width = intConvertColumnWidthFromPercentToPixels(30.0f, dgvControl.Width);
            dgvControl.Columns[strMessageType].Width = intConvertColumnWidthFromPercentToPixels(10.0f, dgvControl.Width);
            dgvControl.Columns[strMessageTitle].Width = intConvertColumnWidthFromPercentToPixels(20.0f, dgvControl.Width);
            dgvControl.Columns[strMessageLocation].Width = intConvertColumnWidthFromPercentToPixels(20.0f, dgvControl.Width);
            dgvControl.Columns[strLink].Width = intConvertColumnWidthFromPercentToPixels(20.0f, dgvControl.Width);

            dgvControl.Columns[strMessageType].DisplayIndex = 0;
            dgvControl.Columns[strMessageTitle].DisplayIndex = 1;
            dgvControl.Columns[strMessageDescription].DisplayIndex = 2;
            dgvControl.Columns[strMessageLocation].DisplayIndex = 3;
            dgvControl.Columns[strLink].DisplayIndex = 4;
        }

        /// <summary>
        /// The selection box is moved first and then sized; the two steps are independent. Widths
        /// cover 4+30+12 = 46 percent, and the rest of the columns keep their widths.
        /// </summary>
        private void SetCompaniesWithoutPasswordDataGridWidth(DataGridView dgvControl, dstxCompaniesWithoutPassword.spxSelectCompaniesWithoutPasswordDataTable dtCompaniesWithoutPassword)
        {
            dgvControl.Columns["colSelect"].DisplayIndex = 0;

            dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(4, dgvControl.Width);
            dgvControl.Columns[dtCompaniesWithoutPassword.strCompanyNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(30, dgvControl.Width);
            dgvControl.Columns[dtCompaniesWithoutPassword.strSectionColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(12, dgvControl.Width);
        }

        /// <summary>
        /// Two columns split the whole width 10/90, with the selection box placed first.
        /// </summary>
        private void SetCompanyKeyFieldsDataGridWidth(DataGridView dgvControl, dstCompanyKeyFields.vwCompanyKeyFieldsDataTable dtCompany)
        {
            dgvControl.Columns["colSelect"].DisplayIndex = 0;

            dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(10, dgvControl.Width);
            dgvControl.Columns[dtCompany.strCompanyNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(90, dgvControl.Width);
        }

        /// <summary>
        /// Same layout as the company list without passwords: 4, 30 and 12 percent with the
        /// selection box first. The company and section column names are read from the employee
        /// table.
        /// </summary>
        private void SetEmployeesWithoutPasswordDataGridWidth(DataGridView dgvControl, dstxEmployeesWithoutPassword.spxSelectEmployeesWithoutPasswordDataTable dtEmployeesWithoutPassword)
        {
            dgvControl.Columns["colSelect"].DisplayIndex = 0;

            dgvControl.Columns["colSelect"].Width = intConvertColumnWidthFromPercentToPixels(4, dgvControl.Width);
            dgvControl.Columns[dtEmployeesWithoutPassword.strCompanyNameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(30, dgvControl.Width);
            dgvControl.Columns[dtEmployeesWithoutPassword.strSectionColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(12, dgvControl.Width);
        }

        /// <summary>
        /// Forenames, surname, pay frequency, the period column and the Status caption take
        /// 25+25+15+15+20 = 100 percent.
        /// </summary>
        private void SetEmployeesForEmailP60ByCompanyDataGridWidth(DataGridView dgvControl, dstxEmployeesForEmailP60ByCompany.spxSelectEmployeesForEmailP60ByCompanyDataTable dtEmployeesForP60)
        {
            dgvControl.Columns[dtEmployeesForP60.strForenamesColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(25, dgvControl.Width);
            dgvControl.Columns[dtEmployeesForP60.strSurnameColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(25, dgvControl.Width);
            dgvControl.Columns[dtEmployeesForP60.strPayFrequencyColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);
            dgvControl.Columns[dtEmployeesForP60.lngPayWMColumn.ColumnName].Width = intConvertColumnWidthFromPercentToPixels(15, dgvControl.Width);
            dgvControl.Columns["Status"].Width = intConvertColumnWidthFromPercentToPixels(20, dgvControl.Width);
        }

        /// <summary>
        /// Marks a post-staging row red when it has submissions due, letters due, a last sync more
        /// than seven days old, or any warning text. It also builds a tooltip that lists each cause
        /// it finds.
        /// </summary>
        private void SetCompanyAutoEnrolmentStatusPostStagingWarningDataGridRowColor(DataGridView dgvControl)
        {
            // An empty typed table is created only to read its column names; none of its rows are
            // used.
            dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable dtAEPostStaging = new dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable();

            foreach (DataGridViewRow row in dgvControl.Rows)
            {
                // The sync date counts only when it is later than the default date value, so a row
                // that has never synced is not flagged by date. Example: a sync 10 days ago with
                // zero counts and no warning turns the row red, while a sync 3 days ago leaves it
                // as it is. Rows that match nothing keep their existing style, icon and tooltips.
                if (Convert.ToInt32(row.Cells[dtAEPostStaging.lngSubmissionsCountColumn.ColumnName].Value) > 0 || 
                    Convert.ToInt32(row.Cells[dtAEPostStaging.lngCommsCountColumn.ColumnName].Value) > 0 ||
                    (Convert.ToDateTime(row.Cells[dtAEPostStaging.dtmLastSyncedWithPensionProviderColumn.ColumnName].Value) < (DateTime.Now.AddDays(-7))
                    && Convert.ToDateTime(row.Cells[dtAEPostStaging.dtmLastSyncedWithPensionProviderColumn.ColumnName].Value) > (clsDefaultColumnValues.dtm_DEFAULT_VALUE) )||
                    row.Cells[dtAEPostStaging.strWarningColumn.ColumnName].Value.ToString().Length > 0)
                {
                    row.DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#FDD1D1");
                    row.Cells["colView"].Value = Resource1.View_Icon_Soft_Red;
                    
                    // The tooltip always starts with this header line, then gets one extra line
                    // per cause found below.
                    StringBuilder strTooltip = new StringBuilder("Warnings:" + Environment.NewLine);
                    // Only this exact warning text adds its own line. Any other non-empty warning
                    // still turns the row red, but it adds nothing beyond the header.
                    if(row.Cells[dtAEPostStaging.strWarningColumn.ColumnName].Value.ToString() == "Default AE scheme is required")
                    {
                        strTooltip.Append("Default AE Pension Scheme is requried." + Environment.NewLine );
                    }
                    if (Convert.ToInt32(row.Cells[dtAEPostStaging.lngSubmissionsCountColumn.ColumnName].Value) > 0)
                    {
                        strTooltip.Append("Pension provider submissions are due." + Environment.NewLine);
                    }
                    if (Convert.ToInt32(row.Cells[dtAEPostStaging.lngCommsCountColumn.ColumnName].Value) > 0)
                    {
                        strTooltip.Append("Letters need to be sent to employees." + Environment.NewLine);
                    }
                    // Repeats the date test from the colouring condition so that the tooltip names
                    // this cause.
                    if (Convert.ToDateTime(row.Cells[dtAEPostStaging.dtmLastSyncedWithPensionProviderColumn.ColumnName].Value) < (DateTime.Now.AddDays(-7))
                        && Convert.ToDateTime(row.Cells[dtAEPostStaging.dtmLastSyncedWithPensionProviderColumn.ColumnName].Value) > (clsDefaultColumnValues.dtm_DEFAULT_VALUE))
                    {
                        strTooltip.Append("Need to check for updates from pension provider." + Environment.NewLine);
                    }
                    // The same text goes on every cell, so hovering anywhere on the row shows it.
                    foreach (DataGridViewCell cell in row.Cells)
                    {
                        cell.ToolTipText = strTooltip.ToString();
                    }
                }
            }
        }

        /// <summary>
        /// Needs a Progress column. With blnSetSuccessColor true, a row whose Progress is Complete
        /// turns green and skips the warning check. Every other row, including a complete row when
        /// the flag is false, is judged on its strWarning text.
        /// </summary>
        private void SetWarningDataGridRowColor(DataGridView dgvControl, bool blnSetSuccessColor)
        {
            foreach (DataGridViewRow row in dgvControl.Rows)
            {
                if (row.Cells["Progress"].Value.ToString() == "Complete" && blnSetSuccessColor == true)
                {
                    row.DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#dff0d8");
                }
                else
                {
                    // The strWarning column is optional here; without it, rows not shown as
                    // complete are left unchanged.
                    if (dgvControl.Columns["strWarning"] != null)
                    {
                        // The warning value is turned into text with ToString, so a non-null value
                        // is expected. Any non-empty text marks the row.
                        if (row.Cells["strWarning"].Value.ToString() != "")
                        {
                            row.DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#FDD1D1");
                            // colView is optional in this overload, unlike the post-staging method
                            // and the overload below.
                            if (dgvControl.Columns["colView"] != null)
                            {
                                row.Cells["colView"].Value = Resource1.View_Icon_Soft_Red;
                            }
                            // The tooltip is the header line followed by the raw warning text.
                            StringBuilder strTooltip = new StringBuilder("Warning:" + Environment.NewLine);
                            strTooltip.Append(row.Cells["strWarning"].Value.ToString());
                            foreach (DataGridViewCell cell in row.Cells)
                            {
                                cell.ToolTipText = strTooltip.ToString();
                            }
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Shows warnings only, with no success colour; in multi-select grids a ticked row is
        /// greyed instead of marked red. colView must exist, and so must colSelect when MultiSelect
        /// is on, because both are used directly.
        /// </summary>
        private void SetWarningDataGridRowColor(DataGridView dgvControl)
        {
            foreach (DataGridViewRow row in dgvControl.Rows)
            {
                if (dgvControl.Columns["strWarning"] != null)
                {
                    if (row.Cells["strWarning"].Value.ToString() != "")
                    {
                        StringBuilder strTooltip = new StringBuilder("Warning:" + Environment.NewLine);
                        strTooltip.Append(row.Cells["strWarning"].Value.ToString());

                        // colSelect is cast to a check box cell, so in multi-select grids that
                        // column must be a check box column.
                        if (dgvControl.MultiSelect)
                        {
                            DataGridViewCheckBoxCell clSelect = (DataGridViewCheckBoxCell) row.Cells["colSelect"];
                            // A row counts as unticked when its value is null, or equals the
                            // cell's FalseValue (false when no FalseValue is set). Example: with
                            // FalseValue unset, a value of false gives red and a value of true
                            // gives the grey style.
                            if (Equals(clSelect.Value, clSelect.FalseValue ?? false) || clSelect.Value == null)
                            {
                                row.DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#FDD1D1");
                                row.Cells["colView"].Value = Resource1.View_Icon_Soft_Red;
                                foreach (DataGridViewCell cell in row.Cells)
                                {
                                    cell.ToolTipText = strTooltip.ToString();
                                }
                            } else
                            {
                                // Ticked warning rows get white text on ControlDark and the normal
                                // icon. No tooltip is set on this branch.
                                row.DefaultCellStyle.ForeColor = Color.White;
                                row.DefaultCellStyle.BackColor = SystemColors.ControlDark;
                                row.Cells["colView"].Value = Resource1.View_Icon;
                            }
                        }
                        else
                        {
                            // Single-select grids always show a warning row in red, with the soft
                            // red icon and the tooltip.
                            row.DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#FDD1D1");
                            row.Cells["colView"].Value = Resource1.View_Icon_Soft_Red;
                            foreach (DataGridViewCell cell in row.Cells)
                            {
                                cell.ToolTipText = strTooltip.ToString();
                            }
                        }


                    }
                }
            }
        }

        #endregion Decorate cells


        #region Filter Data Grids

        /// <summary>
        /// Filters the invoice dashboard in two stages. The first clauses (section, company,
        /// reference, date range, invoice number, net total) produce the KPI table. Status and
        /// payment due are then added to the same expression to get the rows bound to the grid.
        /// </summary>
        public bool FilterInvoiceDashboard(clsDataGridView vobjDataGridView, clsDALInvoiceFilters vobjInvoiceFilters, 
            dstxInvoiceDashboard.vwInvoiceDashboardDataTable vdtInvoiceDashboard, 
            ref dstxInvoiceDashboard.vwInvoiceDashboardDataTable rdtFilteredInvoiceDashboard, 
            ref dstxInvoiceDashboard.vwInvoiceDashboardDataTable rdtKPIInvoiceDashboard)
        {
            bool blnSuccess = true;
            // blnFiltered records whether any clause has been written. It tells
            // CheckAndAddAndStatementToRowFilter whether a clause already exists, and it later
            // decides between showing all rows and reporting no match.
            bool blnFiltered = false;

            // Results are copied into these fresh typed tables, so after a match the grid is bound
            // to a copy and not to vdtInvoiceDashboard.
            dstxInvoiceDashboard.vwInvoiceDashboardDataTable dtInvFiltered = new dstxInvoiceDashboard.vwInvoiceDashboardDataTable();
            dstxInvoiceDashboard.vwInvoiceDashboardDataTable dtInvKPIFiltered = new dstxInvoiceDashboard.vwInvoiceDashboardDataTable();

            // The filter is set on the source table's DefaultView, so the last RowFilter written
            // here stays on that view after the method returns.
            DataView dv = vdtInvoiceDashboard.DefaultView;
            string strFilter = "";
            
            try
            {
                // section
                if (vobjInvoiceFilters.intFKSection > 0) 
                {
                    // The section clause can only come first, so it is assigned rather than
                    // appended and needs no join. Example: section 3 gives the section column name
                    // followed by = 3.
                    strFilter = dtInvFiltered.lngFKSectionColumn.ColumnName + " = " + vobjInvoiceFilters.intFKSection;
                    blnFiltered = true;
                } // section

                // company id
                if (vobjInvoiceFilters.intFKCompany > 0)
                {
                    // Each later clause first passes the current expression and state to the
                    // helper, so a join is added only when a clause already exists.
                    CheckAndAddAndStatementToRowFilter(ref strFilter, blnFiltered);
                    strFilter = strFilter + dtInvFiltered.lngPKCompanyColumn.ColumnName + " = " + vobjInvoiceFilters.intFKCompany;
                    blnFiltered = true;
                } // company id

                // company reference
                if (vobjInvoiceFilters.strCompanyReference != "" && vobjInvoiceFilters.strCompanyReference != null)
                {
                    CheckAndAddAndStatementToRowFilter(ref strFilter, blnFiltered);
                    // The reference is compared as an exact match against a quoted string.
                    strFilter = strFilter + dtInvFiltered.strClientNumberColumn.ColumnName + " = '" + vobjInvoiceFilters.strCompanyReference + "'";
                    blnFiltered = true;
                } // company reference

                // From date
                if (vobjInvoiceFilters.dtmInvoiceDateFrom > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    CheckAndAddAndStatementToRowFilter(ref strFilter, blnFiltered);
                    // Dates go into the expression in quotes through DateTime's default string
                    // conversion. The from bound here and the to bound below are both inclusive.
                    strFilter = strFilter + dtInvFiltered.dtmInvoiceDateColumn.ColumnName + " >= '" + vobjInvoiceFilters.dtmInvoiceDateFrom + "'";
                    blnFiltered = true;
                } // From date

                // To date
                if (vobjInvoiceFilters.dtmInvoiceDateTo > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    CheckAndAddAndStatementToRowFilter(ref strFilter, blnFiltered);
                    strFilter = strFilter + dtInvFiltered.dtmInvoiceDateColumn.ColumnName + " <= '" + vobjInvoiceFilters.dtmInvoiceDateTo + "'";
                    blnFiltered = true;
                } // To date

                // invoice no
                if (vobjInvoiceFilters.strInvoiceNumber != "" && vobjInvoiceFilters.strInvoiceNumber != null)
                {
                    CheckAndAddAndStatementToRowFilter(ref strFilter, blnFiltered);
                    // The invoice number matches anywhere in the value, using LIKE with wildcards
                    // on both sides. Single quotes are doubled so the text stays inside the
                    // literal.
                    strFilter = strFilter + dtInvFiltered.strInvoiceNumberColumn.ColumnName + " LIKE '%" + vobjInvoiceFilters.strInvoiceNumber.Replace("'", "''") + "%'";
                    blnFiltered = true;
                } // invoice no

                // invoice total
                if (vobjInvoiceFilters.intInvoiceTotal != 0)
                {
                    CheckAndAddAndStatementToRowFilter(ref strFilter, blnFiltered);
                    // Zero means no total filter; any other value must equal the net total
                    // exactly.
                    strFilter = strFilter + dtInvFiltered.dblTotalNetColumn.ColumnName + " = " + vobjInvoiceFilters.intInvoiceTotal;
                    blnFiltered = true;
                } // invoice total

                // Applying the first-stage expression here captures the KPI rows before status and
                // payment due narrow the list. An empty expression lets every row through.
                dv.RowFilter = strFilter;
                dtInvKPIFiltered.Merge(dv.ToTable());

                // rdtKPIInvoiceDashboard is replaced only by a non-empty result, or by the source
                // table when nothing was filtered. A filter that matches nothing leaves the
                // caller's value unchanged.
                if (dtInvKPIFiltered.Rows.Count > 0)
                {
                    rdtKPIInvoiceDashboard = dtInvKPIFiltered;
                }
                else if (!blnFiltered)
                {
                    rdtKPIInvoiceDashboard = vdtInvoiceDashboard;
                }

                // invoice status
                if (vobjInvoiceFilters.intenmStatus != default(InvoiceStatus))
                {
                    CheckAndAddAndStatementToRowFilter(ref strFilter, blnFiltered);
                    strFilter = strFilter + dtInvFiltered.lngenmStatusColumn.ColumnName + " = " + (int)vobjInvoiceFilters.intenmStatus;
                    blnFiltered = true;
                } // invoice status

                //Payment Due
                if (vobjInvoiceFilters.dtmPaymentDue > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    CheckAndAddAndStatementToRowFilter(ref strFilter, blnFiltered);
                    // Keeps only invoices whose payment due date is strictly earlier than the
                    // given date.
                    strFilter = strFilter + dtInvFiltered.dtmPaymentDueDateColumn.ColumnName + " < '" + vobjInvoiceFilters.dtmPaymentDue + "'";
                    blnFiltered = true;
                } // Payment Due

                // The second expression extends the first, so the grid rows are always a subset of
                // the KPI rows. Example: section 3 with status Paid gives every section 3 invoice
                // to the KPI table, but only the paid ones to the grid.
                dv.RowFilter = strFilter;
                dtInvFiltered.Merge(dv.ToTable());

                // A non-empty match is bound and returned, and an unfiltered call binds the source
                // table itself. A filtered call with no rows returns false and leaves the grid's
                // source and rdtFilteredInvoiceDashboard as they were.
                if (dtInvFiltered.Rows.Count > 0)
                {
                    vobjDataGridView.dgvControl.DataSource = dtInvFiltered;
                    rdtFilteredInvoiceDashboard = dtInvFiltered;
                }
                else if (!blnFiltered)
                {
                    vobjDataGridView.dgvControl.DataSource = vdtInvoiceDashboard;
                    rdtFilteredInvoiceDashboard = vdtInvoiceDashboard;
                }
                else
                {
                    blnSuccess = false;
                }

                // Selection is cleared on every path that reaches here, including the no-match
                // case.
                vobjDataGridView.dgvControl.ClearSelection();
            }
            catch (Exception exc)
            {
                // Any exception goes on to the caller, so false is returned only for a filter that
                // matched nothing.
                throw exc;
            }

            return blnSuccess;
        }
        #endregion Filter Data Grids

        // Filter the pension provider API submissions grid with filters
        public bool FilterPensionProviderAPISubmissions(clsDataGridView vobjDataGridView, clsDALCompanyFilters vobjCompanyFilters, dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable vdtPensionProviderAPISubmission, ref dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable rdtPensionProviderAPISubmissionFiltered)
        {
            // Follows the invoice filter's pattern in a single stage with only section and company
            // clauses. After a success, the column headers are set for whichever table ended up
            // bound.
            bool blnSuccess = true;
            bool blnFiltered = false;

            dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable dtAPISubmissionFiltered = new dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable();

            DataView dv = vdtPensionProviderAPISubmission.DefaultView;
            string strFilter = "";

            try
            {
                // section
                if (vobjCompanyFilters.intFKSection > 0)
                {
                    // The section clause reads its column name from the ref table passed in, so
                    // rdtPensionProviderAPISubmissionFiltered must refer to a table when the
                    // section filter is set.
                    strFilter = rdtPensionProviderAPISubmissionFiltered.lngPKSectionColumn.ColumnName + " = " + vobjCompanyFilters.intFKSection;
                    blnFiltered = true;
                } // section

                // company id
                if (vobjCompanyFilters.intPKCompany > 0)
                {
                    CheckAndAddAndStatementToRowFilter(ref strFilter, blnFiltered);
                    strFilter = strFilter + dtAPISubmissionFiltered.lngPKCompanyColumn.ColumnName + " = " + vobjCompanyFilters.intPKCompany;
                    blnFiltered = true;
                } // company id

                // When neither filter is set the expression is empty and every row of the default
                // view is copied.
                dv.RowFilter = strFilter;
                dtAPISubmissionFiltered.Merge(dv.ToTable());

                // A non-empty match is bound and returned, and no filter binds the source table.
                // Filters that match nothing return false and leave the ref table and the grid's
                // source unchanged.
                if (dtAPISubmissionFiltered.Rows.Count > 0)
                {
                    vobjDataGridView.dgvControl.DataSource = dtAPISubmissionFiltered;
                    rdtPensionProviderAPISubmissionFiltered = dtAPISubmissionFiltered;
                }
                else if (!blnFiltered)
                {
                    vobjDataGridView.dgvControl.DataSource = vdtPensionProviderAPISubmission;
                    rdtPensionProviderAPISubmissionFiltered = vdtPensionProviderAPISubmission;
                }
                else
                {
                    blnSuccess = false;
                }
                
                // Headers are set only after a new source has been bound; on a no-match result the
                // grid keeps its earlier source and headers.
                if (blnSuccess)
                {
                    SetPensionProviderAPISubmissionColumnHeaders(vobjDataGridView.dgvControl, rdtPensionProviderAPISubmissionFiltered);
                }

                vobjDataGridView.dgvControl.ClearSelection();
            }
            catch (Exception exc)
            {
                DataRow[] errors = dtAPISubmissionFiltered.GetErrors();

                throw exc;
            }

            return blnSuccess;
        }
    }
}
