/*
 * Checks clsDataGridView.FilterInvoiceDashboard on four fixed invoices. Filter runs it on a fresh
 * copy of the invoices and returns the invoice numbers that pass. The filtered table and the KPI
 * table are fields passed by ref, so within one test they keep the result of the last call that
 * succeeded. xUnit builds a new instance for each test, so each test starts with empty tables and
 * a new grid.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using BELNETIX;
using DraleRix.Invoicing.Enums;
using Xunit;

namespace LORVAFEN.Tests
{
    /// <summary>
    /// The invoice dashboard's filter: each filter set narrows the grid, the KPI table is taken
    /// before the status and payment-due filters, and filters that match nothing leave the grid.
    /// </summary>
    public class InvoiceFilterTests
    {
        /// <summary>
        /// The grid needs a real DataGridView, because a successful filter sets its DataSource to
        /// the filtered table.
        /// </summary>
        private readonly clsDataGridView mobjGrid = new clsDataGridView { dgvControl = new DataGridView() };
        private dstxInvoiceDashboard.vwInvoiceDashboardDataTable mdtFiltered = new dstxInvoiceDashboard.vwInvoiceDashboardDataTable();
        private dstxInvoiceDashboard.vwInvoiceDashboardDataTable mdtKPI = new dstxInvoiceDashboard.vwInvoiceDashboardDataTable();

        // Invoices 1-4: section 1 holds A1 (two invoices) and B2; section 2 holds C3.
        private static dstxInvoiceDashboard.vwInvoiceDashboardDataTable Invoices()
        {
            dstxInvoiceDashboard.vwInvoiceDashboardDataTable dtInvoices = new dstxInvoiceDashboard.vwInvoiceDashboardDataTable();
            // The payment due date is the invoice date plus 30 days: 2 June for INV-001, 3 June
            // for INV-002 and INV-003, and 1 July for INV-004.
            Add(dtInvoices, 1, 10, "A1", "INV-001", new DateTime(2016, 5, 3), 100, 1);
            Add(dtInvoices, 1, 10, "A1", "INV-002", new DateTime(2016, 5, 4), 250, 2);
            Add(dtInvoices, 1, 11, "B2", "INV-003", new DateTime(2016, 5, 4), 100, 2);
            Add(dtInvoices, 2, 12, "C3", "INV-004", new DateTime(2016, 6, 1), 100, 1);
            return dtInvoices;
        }

        private static void Add(dstxInvoiceDashboard.vwInvoiceDashboardDataTable rdtInvoices, int vintSection, int vintCompany, string vstrReference,
            string vstrInvoice, DateTime vdtmDate, double vdblNet, int vintStatus)
        {
            dstxInvoiceDashboard.vwInvoiceDashboardRow drInvoice = rdtInvoices.NewvwInvoiceDashboardRow();
            drInvoice.lngFKSection = vintSection;
            drInvoice.lngPKCompany = vintCompany;
            drInvoice.strClientNumber = vstrReference;
            drInvoice.strInvoiceNumber = vstrInvoice;
            drInvoice.dtmInvoiceDate = vdtmDate;
            drInvoice.dblTotalNet = vdblNet;
            drInvoice.lngenmStatus = vintStatus;
            drInvoice.dtmPaymentDueDate = vdtmDate.AddDays(30);
            rdtInvoices.Rows.Add(drInvoice);
        }

        private string[] Filter(clsDALInvoiceFilters vobjFilters)
        {
            // A new source table on every call keeps an earlier filter from changing the invoices
            // that a later one sees.
            Assert.True(mobjGrid.FilterInvoiceDashboard(mobjGrid, vobjFilters, Invoices(), ref mdtFiltered, ref mdtKPI));
            return mdtFiltered.Select(r => r.strInvoiceNumber).ToArray();
        }

        [Fact]
        public void Each_filter_narrows_the_invoices_shown()
        {
            Assert.Equal(new[] { "INV-001", "INV-002", "INV-003" }, Filter(new clsDALInvoiceFilters { intFKSection = 1 }));
            Assert.Equal(new[] { "INV-003" }, Filter(new clsDALInvoiceFilters { intFKCompany = 11 }));
            Assert.Equal(new[] { "INV-001", "INV-002" }, Filter(new clsDALInvoiceFilters { strCompanyReference = "A1" }));
            // The invoice number matches on part of the text, so "002" finds INV-002.
            Assert.Equal(new[] { "INV-002" }, Filter(new clsDALInvoiceFilters { strInvoiceNumber = "002" }));
            // The total filter compares with dblTotalNet, so three invoices of 100 pass.
            Assert.Equal(new[] { "INV-001", "INV-003", "INV-004" }, Filter(new clsDALInvoiceFilters { intInvoiceTotal = 100 }));
            // The from-date is inclusive: both invoices dated 4 May pass and the one dated 3 May
            // does not.
            Assert.Equal(new[] { "INV-002", "INV-003", "INV-004" }, Filter(new clsDALInvoiceFilters { dtmInvoiceDateFrom = new DateTime(2016, 5, 4) }));
            Assert.Equal(new[] { "INV-002", "INV-003" }, Filter(new clsDALInvoiceFilters { dtmInvoiceDateFrom = new DateTime(2016, 5, 4), dtmInvoiceDateTo = new DateTime(2016, 5, 5) }));
            // A range whose from and to dates are the same day still keeps that day's invoices.
            Assert.Equal(new[] { "INV-002", "INV-003" }, Filter(new clsDALInvoiceFilters { dtmInvoiceDateFrom = new DateTime(2016, 5, 4), dtmInvoiceDateTo = new DateTime(2016, 5, 4) }));
            // The grid shows the same table object that is handed back through ref.
            Assert.Same(mdtFiltered, mobjGrid.dgvControl.DataSource);
        }

        [Fact]
        public void Key_figures_cover_every_status_and_due_date_within_the_other_filters()
        {
            // Status 2 within section 1 shows INV-002 and INV-003, while the KPI table keeps every
            // status within section 1.
            Assert.Equal(new[] { "INV-002", "INV-003" }, Filter(new clsDALInvoiceFilters { intFKSection = 1, intenmStatus = (InvoiceStatus)2 }));
            Assert.Equal(new[] { "INV-001", "INV-002", "INV-003" }, mdtKPI.Select(r => r.strInvoiceNumber));

            // Only INV-001, due on 2 June, passes; INV-002 and INV-003, due on 3 June itself, do
            // not. The KPI table ignores the due-date filter and holds all four.
            Assert.Equal(new[] { "INV-001" }, Filter(new clsDALInvoiceFilters { dtmPaymentDue = new DateTime(2016, 6, 3) }));
            Assert.Equal(4, mdtKPI.Count);
        }

        [Fact]
        public void Filters_that_match_nothing_leave_the_grid_as_it_was()
        {
            // This call succeeds and leaves INV-004 as the current result.
            string[] strShown = Filter(new clsDALInvoiceFilters { strCompanyReference = "C3" });
            dstxInvoiceDashboard.vwInvoiceDashboardDataTable dtBefore = mdtFiltered;

            // A reference that matches nothing returns false, and the ref table still points to
            // the earlier result.
            Assert.False(mobjGrid.FilterInvoiceDashboard(mobjGrid, new clsDALInvoiceFilters { strCompanyReference = "Z9" }, Invoices(), ref mdtFiltered, ref mdtKPI));
            Assert.Same(dtBefore, mdtFiltered);
            // strShown was taken before the failed call, so it still holds the earlier result,
            // INV-004.
            Assert.Equal(new[] { "INV-004" }, strShown);
        }
    }
}
