using System;
using System.Data;
using System.Windows.Forms;
using BELNETIX;

namespace LORVAFEN
{
    /// <summary>
    /// The public half of clsDataGridView: the grid it works on, the Populate methods that bind a
    /// table and lay the grid out through the matching private Set method, and the helpers that
    /// the layout and filter methods share.
    /// </summary>
    public partial class clsDataGridView
    {
        private DataGridView _dgvControl;

        public DataGridView dgvControl
        {
            get { return _dgvControl; }
            set { _dgvControl = value; }
        }

        /// <summary>
        /// Binds the companies under a tick-box column colSelect, hides the key and lays the grid
        /// out: the tick box and the company name share the grid's width.
        /// </summary>
        public bool PopulateCompanyKeyFields(clsDataGridView vobjDataGridView, dstCompanyKeyFields.vwCompanyKeyFieldsDataTable vdtCompany)
        {
            bool blnReturnValue = true;
            DataGridView dgv = vobjDataGridView.dgvControl;

            try
            {
                if (dgv.Columns["colSelect"] == null)
                {
                    DataGridViewCheckBoxColumn colSelect = new DataGridViewCheckBoxColumn();
                    colSelect.Name = "colSelect";
                    colSelect.HeaderText = "";
                    dgv.Columns.Add(colSelect);
                }
                dgv.DataSource = vdtCompany;
                dgv.Columns["lngPKCompany"].Visible = false;
                SetCompanyKeyFieldsDataGridWidth(dgv, vdtCompany);
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// A column's width in pixels for its percentage of the grid's width; 25 of 400 gives 100.
        /// </summary>
        private int intConvertColumnWidthFromPercentToPixels(float vfltPercent, int vintGridWidth)
        {
            return (int)(vintGridWidth * vfltPercent / 100);
        }

        /// <summary>
        /// Joins the next row-filter clause to the ones before it with AND.
        /// </summary>
        private void CheckAndAddAndStatementToRowFilter(ref string rstrFilter, bool vblnFiltered)
        {
            if (vblnFiltered)
            {
                rstrFilter = rstrFilter + " AND ";
            }
        }

        /// <summary>
        /// Heads each bound column with its caption; the section and company keys are hidden.
        /// </summary>
        private void SetPensionProviderAPISubmissionColumnHeaders(DataGridView dgvControl, dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable vdtSubmission)
        {
            foreach (DataColumn col in vdtSubmission.Columns)
            {
                if (dgvControl.Columns[col.ColumnName] != null)
                {
                    dgvControl.Columns[col.ColumnName].HeaderText = col.Caption;
                }
            }
            dgvControl.Columns[vdtSubmission.lngPKSectionColumn.ColumnName].Visible = false;
            dgvControl.Columns[vdtSubmission.lngPKCompanyColumn.ColumnName].Visible = false;
        }
    }
}
