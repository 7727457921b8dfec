using System;
using System.Linq;
using ADODB;
using Xunit;

namespace DRADANIX.Tests
{
    /// <summary>
    /// clsQTACBL's jobs on the stand-in's payroll database. Each test uses its own keys (companies,
    /// employees and pays from the number in its first lines up).
    /// </summary>
    [Collection("stand-in")]
    public class clsQTACBLTests
    {
        private readonly StandInFixture mobjFixture;
        /// <summary>
        /// This is the connection the fixture opened once; no test opens or closes it.
        /// </summary>
        private readonly clsQTACBL mobjQTACBL;

        public clsQTACBLTests(StandInFixture vobjFixture)
        {
            mobjFixture = vobjFixture;
            mobjQTACBL = vobjFixture.QTACBL;
        }

        /// <summary>
        /// QGoldInsertEntity returns the new key through lngPK. The entity's own key property is
        /// set as well, as the following test checks.
        /// </summary>
        private int Insert(string vstrEntity, object vobjEntity)
        {
            int lngPK = 0;
            Assert.True(mobjQTACBL.QGoldInsertEntity(vstrEntity, vobjEntity, ref lngPK));
            return lngPK;
        }

        [Fact]
        public void An_entity_round_trips_by_key_by_foreign_key_and_as_a_list_and_is_updated_and_deleted()
        {
            const int lngEMPLOYEE = 1001;
            clsAutoEnrolHistory objHistory = new clsAutoEnrolHistory
            {
                FKEmployee = lngEMPLOYEE, FKpay = -1, AutoEnrolType = 3, TypeDate = new DateTime(2016, 4, 1),
                PertinentDate = new DateTime(2016, 4, 1), Created = new DateTime(2016, 5, 2, 10, 30, 0),
                enmSubmissionStatus = (int)clsQTACBL.SubmissionStatus.NoFileCreated
            };
            int lngPK = Insert("AutoEnrolHistory", objHistory);
            // The second history row leaves FKpay and the dates unset, so only the fields shown
            // here are written.
            int lngSecondPK = Insert("AutoEnrolHistory", new clsAutoEnrolHistory { FKEmployee = lngEMPLOYEE, AutoEnrolType = 7, TypeDate = new DateTime(2016, 6, 1) });

            // The insert wrote the generated key back into the object it was given.
            Assert.Equal(lngPK, objHistory.PKAutoEnrolHistory);
            clsAutoEnrolHistorys colByKey = new clsAutoEnrolHistorys();
            Assert.True(mobjQTACBL.QGoldSelectEntity("AutoEnrolHistory", lngPK, colByKey));
            Assert.Equal(1, colByKey.Count);
            // Comparing object arrays checks all five fields in one assert and reports every one
            // of them on failure.
            Assert.Equal(new object[] { lngEMPLOYEE, -1, 3, new DateTime(2016, 4, 1), new DateTime(2016, 5, 2, 10, 30, 0) },
                new object[] { colByKey[1].FKEmployee, colByKey[1].FKpay, colByKey[1].AutoEnrolType, colByKey[1].PertinentDate, colByKey[1].Created });

            clsAutoEnrolHistorys colByFK = new clsAutoEnrolHistorys();
            Assert.True(mobjQTACBL.QGoldSelectEntityByFK("AutoEnrolHistory", "Employee", lngEMPLOYEE, colByFK, ""));
            // The rows for the foreign key come back in key order, the first insert before the
            // second.
            Assert.Equal(new[] { lngPK, lngSecondPK }, colByFK.CollectionObj.Cast<clsAutoEnrolHistory>().Select(h => h.PKAutoEnrolHistory));
            clsAutoEnrolHistorys colAll = new clsAutoEnrolHistorys();
            // Contains is used here, not an exact list, so the check does not depend on the
            // table's row count.
            Assert.True(mobjQTACBL.QGoldSelectEntities("AutoEnrolHistory", clsQTACBL.QGoldFieldSelectionEnum.AllFields, colAll, null, clsQTACBL.QGoldSortOrderEnum.qgSortNone));
            Assert.Contains(colAll.Cast<clsAutoEnrolHistory>(), h => h.PKAutoEnrolHistory == lngSecondPK && h.AutoEnrolType == 7);

            colByKey[1].AutoEnrolType = 10;
            // The update writes the changed AutoEnrolType; the following assert shows that
            // TypeDate, which was not changed, is kept.
            Assert.True(mobjQTACBL.QGoldUpdateEntity("AutoEnrolHistory", colByKey[1]));
            colByKey = new clsAutoEnrolHistorys();
            mobjQTACBL.QGoldSelectEntity("AutoEnrolHistory", lngPK, colByKey);
            Assert.Equal(10, colByKey[1].AutoEnrolType);
            Assert.Equal(new DateTime(2016, 4, 1), colByKey[1].TypeDate);

            Assert.True(mobjQTACBL.QGoldDeleteEntity("AutoEnrolHistory", colByKey[1]));
            // Once the row is deleted, selecting it by key gives false.
            Assert.False(mobjQTACBL.QGoldSelectEntity("AutoEnrolHistory", lngPK, new clsAutoEnrolHistorys()));
            // Deleting the row a second time gives false because no row matches any more.
            Assert.False(mobjQTACBL.QGoldDeleteEntity("AutoEnrolHistory", colByKey[1]));
            // Nothing found is false, as 011 reads Item(1) on true (frmFBILogon.vb).
            Assert.False(mobjQTACBL.QGoldSelectEntityByFK("AutoEnrolHistory", "Employee", -lngEMPLOYEE, new clsAutoEnrolHistorys(), ""));
            // The second row survives the first one's deletion and is now item 1 for the employee.
            colByFK = new clsAutoEnrolHistorys();
            mobjQTACBL.QGoldSelectEntityByFK("AutoEnrolHistory", "Employee", lngEMPLOYEE, colByFK, "");
            Assert.Equal(lngSecondPK, colByFK[1].PKAutoEnrolHistory);
        }

        [Fact]
        public void Properties_left_unset_take_the_column_defaults_and_an_update_keeps_them()
        {
            // Only Surname and ActiveAEPension are set; Forenames comes back as "" and JoinDate as
            // 1 January 1900 from the column defaults.
            int lngPK = Insert("Employee", new clsEmployee { Surname = "Unset", ActiveAEPension = true });
            clsEmployees colEmployees = new clsEmployees();
            mobjQTACBL.QGoldSelectEntity("Employee", lngPK, colEmployees);
            Assert.Equal(new object[] { "Unset", "", new DateTime(1900, 1, 1), true },
                new object[] { colEmployees[1].Surname, colEmployees[1].Forenames, colEmployees[1].JoinDate, colEmployees[1].ActiveAEPension });

            // Only the key and Forenames are set. The unset Surname keeps its stored "Unset", but
            // ActiveAEPension, a bool left false, is written as false.
            Assert.True(mobjQTACBL.QGoldUpdateEntity("Employee", new clsEmployee { PKEmployee = lngPK, Forenames = "Set" }));
            colEmployees = new clsEmployees();
            mobjQTACBL.QGoldSelectEntity("Employee", lngPK, colEmployees);
            Assert.Equal(new object[] { "Unset", "Set", false }, new object[] { colEmployees[1].Surname, colEmployees[1].Forenames, colEmployees[1].ActiveAEPension });
        }

        [Fact]
        public void A_recordset_query_gives_its_rows_read_by_column_name_in_any_case()
        {
            // Company 1003 is not used, so that key and 1004 stay free for the next test's
            // employees.
            mobjFixture.Execute("INSERT INTO tblEmployee (lngFKCompany, strSurname, dtmJoinDate) VALUES (1002, 'Adams', '20160406'), (1002, 'Brown', '20150101')");
            Recordset rstEmployees = new Recordset();

            // ORDER BY strSurname puts Adams first, so the first record read has the 2016 join
            // date.
            Assert.True(mobjQTACBL.QGoldSelectRecordset("SELECT strSurname, dtmJoinDate FROM tblEmployee WHERE lngFKCompany = 1002 ORDER BY strSurname", ref rstEmployees, 1));

            Assert.Equal(2, rstEmployees.RecordCount);
            Assert.False(rstEmployees.BOF || rstEmployees.EOF);
            // The uppercase "DTMJOINDATE" still finds dtmJoinDate, so field names match in any
            // case.
            Assert.Equal(new DateTime(2016, 4, 6), rstEmployees.Fields["DTMJOINDATE"].Value);
            rstEmployees.MoveNext();
            Assert.Equal("Brown", rstEmployees.Fields["strSurname"].Value);
            rstEmployees.MoveNext();
            // Two MoveNext calls on two rows pass the last one, so EOF is true.
            Assert.True(rstEmployees.EOF);
            // MoveFirst works after reaching EOF, so the recordset can move backwards.
            rstEmployees.MoveFirst();
            Assert.Equal("Adams", rstEmployees.Fields["strSurname"].Value);

            Recordset rstNone = new Recordset();
            mobjQTACBL.QGoldSelectRecordset("SELECT * FROM tblEmployee WHERE lngFKCompany = -1002", ref rstNone, 1);
            // An empty result is both BOF and EOF with a RecordCount of 0, and it is not null.
            Assert.True(rstNone.BOF && rstNone.EOF);
            Assert.Equal(0, rstNone.RecordCount);
        }

        [Fact]
        public void A_companys_employees_come_as_a_recordset()
        {
            mobjFixture.Execute("INSERT INTO tblEmployee (lngFKCompany, strSurname) VALUES (1003, 'One'), (1003, 'Two'), (1004, 'Other')");
            // The recordset starts as null and is passed by ref, so the call has to create it.
            Recordset rstEmployees = null;

            Assert.True(mobjQTACBL.TALMEVIKSelectEmployeesForCompanyRst(1003, true, ref rstEmployees, clsQTACBL.qgEmployeesForCompanySelectOptions.qgSelectAll));

            Assert.Equal(2, rstEmployees.RecordCount);
            // MoveLast lands on "Two", the second of company 1003's two rows; the row for company
            // 1004 is excluded.
            rstEmployees.MoveLast();
            Assert.Equal("Two", rstEmployees.Fields["strSurname"].Value);
        }

        [Fact]
        public void A_companys_additions_and_deductions_are_told_apart()
        {
            // blnAddition 1 marks an addition and 0 a deduction; company 1006 has only an
            // addition.
            mobjFixture.Execute("INSERT INTO tblAdditionDeduction (lngFKCompany, strDescription, blnAddition) VALUES (1005, 'Bonus', 1), (1005, 'Union', 0), (1006, 'Other', 1)");
            clsAdditionDeductions colAdditions = new clsAdditionDeductions();
            clsAdditionDeductions colDeductions = new clsAdditionDeductions();

            Assert.True(mobjQTACBL.QGoldSelectAdditionsForCompany(1005, colAdditions));
            Assert.True(mobjQTACBL.QGoldSelectDeductionsForCompany(1005, colDeductions));
            // Company 1006 has no deductions, so the deduction select gives false.
            Assert.False(mobjQTACBL.QGoldSelectDeductionsForCompany(1006, new clsAdditionDeductions()));

            Assert.Equal(new[] { "Bonus" }, colAdditions.Cast<clsAdditionDeduction>().Select(a => a.Description));
            Assert.Equal(new[] { "Union" }, colDeductions.Cast<clsAdditionDeduction>().Select(a => a.Description));
        }

        [Fact]
        public void A_companys_rows_by_foreign_key_come_through_the_typed_selectors()
        {
            mobjFixture.Execute("INSERT INTO tblDepartment (lngFKCompany, strDepartmentName) VALUES (1007, 'Sales'), (1008, 'Other')");
            // The number 1007 is used here as the tax-year key of the period week.
            mobjFixture.Execute("INSERT INTO tblPeriodWeek (lngFKLUTaxYear) VALUES (1007)");
            clsDepartments colDepartments = new clsDepartments();
            clsPeriodWeeks colWeeks = new clsPeriodWeeks();

            Assert.True(mobjQTACBL.QGoldSelectDepartmentsForCompany(1007, colDepartments));
            Assert.True(mobjQTACBL.QGoldSelectPeriodWeeksForTaxYear(1007, colWeeks));

            Assert.Equal(new[] { "Sales" }, colDepartments.Cast<clsDepartment>().Select(d => d.DepartmentName));
            Assert.Equal(1, colWeeks.Count);
        }

        [Fact]
        public void An_employees_pay_linked_rows_come_through_the_employees_pays_in_pay_order()
        {
            // Employee 1010's pay carries a sick row too, so the result shows that only 1009's
            // pays are followed.
            int lngLaterPay = mobjFixture.Execute("INSERT INTO tblPay (lngFKEmployee, dtmPayDate) VALUES (1009, '20160501')");
            int lngOtherPay = mobjFixture.Execute("INSERT INTO tblPay (lngFKEmployee, dtmPayDate) VALUES (1010, '20160501')");
            Insert("PaySick", new clsPaySick { FKPay = lngLaterPay, SickStartDate = new DateTime(2016, 4, 20), WaitingDays = 3 });
            Insert("PaySick", new clsPaySick { FKPay = lngOtherPay, SickStartDate = new DateTime(2016, 4, 21) });
            clsPaySicks colPaySicks = new clsPaySicks();

            Assert.True(mobjQTACBL.QGoldSelectPaySickForEmployee(1009, colPaySicks));

            Assert.Equal(1, colPaySicks.Count);
            Assert.Equal(new object[] { new DateTime(2016, 4, 20), 3 }, new object[] { colPaySicks[1].SickStartDate, colPaySicks[1].WaitingDays });
        }

        [Fact]
        public void Last_years_pays_come_oldest_pay_date_first()
        {
            // The March pay is inserted before the February one, so the order of the result comes
            // from the sort, not from the insert order.
            Insert("LastYearPay", new clsLastYearPay { FKEmployee = 1011, PayDate = new DateTime(2016, 3, 31), TaxWM = 12 });
            Insert("LastYearPay", new clsLastYearPay { FKEmployee = 1011, PayDate = new DateTime(2016, 2, 29), TaxWM = 11 });
            clsLastYearPays colPays = new clsLastYearPays();

            Assert.True(mobjQTACBL.QGoldSelectLastYearPaysLatestbyEmployee(1011, colPays));

            // Despite the method's name, the pays come in ascending date order: February (11)
            // before March (12).
            Assert.Equal(new[] { 11, 12 }, colPays.Cast<clsLastYearPay>().Select(p => p.TaxWM));
        }

        [Fact]
        public void The_latest_entity_is_the_one_added_last()
        {
            // The two tax districts are told apart only by insert order; the later insert has the
            // higher key.
            Insert("TaxDistrict", new clsTaxDistrict { TaxDistrict = "First" });
            Insert("TaxDistrict", new clsTaxDistrict { TaxDistrict = "Last" });
            clsTaxDistricts colLatest = new clsTaxDistricts();

            // Selecting the latest by primary key picks the row with the highest key, which is
            // "Last".
            Assert.True(mobjQTACBL.QGoldSelectEntityLatest("TaxDistrict", clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionPrimaryKey, colLatest));

            Assert.Equal("Last", colLatest[1].TaxDistrict);
        }

        [Fact]
        public void Opening_a_database_that_cannot_be_reached_returns_false()
        {
            clsQTACBL objQTACBL = new clsQTACBL();

            // Port 1 has no server and the connect timeout is "2", so the call gives false quickly
            // instead of throwing.
            Assert.False(objQTACBL.QGoldOpenConnection("payroll", "", "", "", "127.0.0.1,1", "", "sa", "2"));
        }
    }
}
