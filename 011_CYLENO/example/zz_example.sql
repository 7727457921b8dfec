-- Example data for trying the payroll program (011 CYLENO): a variant and its configuration, the
-- pay frequencies, a user and the bureau's gateway sender, two companies sharing no PAYE scheme,
-- their employees and a few pays of the 2016-17 tax year. Copied beside database/payroll's scripts, it runs after them (see the
-- README). No registration is stored: the program starts in demonstration mode.

INSERT INTO [dbo].[tblLUPayFrequency] (strPayFrequency) VALUES ('Monthly')
INSERT INTO [dbo].[tblLUPayFrequency] (strPayFrequency) VALUES ('Weekly')
INSERT INTO [dbo].[tblLUPayFrequency] (strPayFrequency) VALUES ('2-weekly')
INSERT INTO [dbo].[tblLUPayFrequency] (strPayFrequency) VALUES ('4-weekly')
GO

INSERT INTO [dbo].[tblVariant] (strApplicationTitle, lngVariantType) VALUES ('Talmevik Payroll 2016-2017', 2)
INSERT INTO [dbo].[tblConfiguration] (lngFKVariant, blnRTIEnabled, dtmDemoEndDate) VALUES (1, 1, '18000101')
INSERT INTO [dbo].[tblUser] (strUserName, strFirstName, strLastName) VALUES ('admin', 'Pat', 'Lee')
INSERT INTO [dbo].[tblFBIRegistration] (strSenderId, strAuthenicationValue) VALUES ('BUREAUGATEWAY', 'secret')
GO

INSERT INTO [dbo].[tblCompany] (strCompanyName, lngFKLUPayFrequency, blnRTIEnabled, lngFKTaxDistrict, strTaxRef, strCOTAXUTR, strAccountOfficeRef, dtmThreeYearAnniversary, dtmReEnrolmentDate, dtmNextThreeYearAnniversary, strSenderId, strAuthenicationValue)
VALUES ('Acme Widgets Ltd', 1, 1, 120, 'AW10001', '1234567890', '120PA00012345', '20170601', '18000101', '18000101', 'ACMEGATEWAY', 'secret')
INSERT INTO [dbo].[tblCompany] (strCompanyName, lngFKLUPayFrequency, blnRTIEnabled, lngFKTaxDistrict, strTaxRef, strCOTAXUTR, strAccountOfficeRef, dtmThreeYearAnniversary, dtmReEnrolmentDate, dtmNextThreeYearAnniversary)
VALUES ('Brook Farm Partners', 2, 1, 475, 'BF20002', '', '', '20170901', '18000101', '18000101')
INSERT INTO [dbo].[tblCompanyExtension] (lngFKCompany, dblContractorUTR) VALUES (1, 1234567890)
INSERT INTO [dbo].[tblCompanyExtension] (lngFKCompany, dblContractorUTR) VALUES (2, 0)
INSERT INTO [dbo].[tblUserCompany] (lngFKUser, lngFKCompany) VALUES (1, 1)
GO

INSERT INTO [dbo].[tblEmployee] (lngFKCompany, lngFKLUPayFrequency, strStaffNo, strForenames, strSurname, strAddress1, strPostcode, strNINumber, dtmDOB, lngGender)
VALUES (1, 1, '001', 'Alice', 'Archer', '1 High Street', 'BS1 1AA', 'AB123456C', '19800314', 2)
INSERT INTO [dbo].[tblEmployee] (lngFKCompany, lngFKLUPayFrequency, strStaffNo, strForenames, strSurname, strAddress1, strPostcode, strNINumber, dtmDOB, lngGender)
VALUES (1, 1, '002', 'Ben', 'Baker', '2 Mill Lane', 'BS2 2BB', 'CD234567D', '19751102', 1)
INSERT INTO [dbo].[tblEmployee] (lngFKCompany, lngFKLUPayFrequency, strStaffNo, strForenames, strSurname, strAddress1, strPostcode, strNINumber, dtmDOB, lngGender)
VALUES (2, 2, '001', 'Cara', 'Cole', 'Brook Farm', 'TA1 3CC', 'EF345678A', '19901225', 2)
GO

INSERT INTO [dbo].[tblPay] (lngFKEmployee, lngFKCompany, lngFKLUPayFrequency, lngTaxWM, lngPayWM, lngPayStatus, dtmPayDate, dblGrossPay, dblNetPay) VALUES (1, 1, 1, 1, 1, 3, '20160428', 2000, 1600)
INSERT INTO [dbo].[tblPay] (lngFKEmployee, lngFKCompany, lngFKLUPayFrequency, lngTaxWM, lngPayWM, lngPayStatus, dtmPayDate, dblGrossPay, dblNetPay) VALUES (1, 1, 1, 2, 2, 3, '20160527', 2000, 1600)
INSERT INTO [dbo].[tblPay] (lngFKEmployee, lngFKCompany, lngFKLUPayFrequency, lngTaxWM, lngPayWM, lngPayStatus, dtmPayDate, dblGrossPay, dblNetPay) VALUES (1, 1, 1, 12, 12, 3, '20170328', 2000, 1600)
INSERT INTO [dbo].[tblPay] (lngFKEmployee, lngFKCompany, lngFKLUPayFrequency, lngTaxWM, lngPayWM, lngPayStatus, dtmPayDate, dblGrossPay, dblNetPay) VALUES (2, 1, 1, 1, 1, 3, '20160428', 1500, 1250)
INSERT INTO [dbo].[tblPay] (lngFKEmployee, lngFKCompany, lngFKLUPayFrequency, lngTaxWM, lngPayWM, lngPayStatus, dtmPayDate, dblGrossPay, dblNetPay) VALUES (3, 2, 2, 1, 1, 3, '20160408', 400, 360)
GO

-- The companies' pay calendars for 2016-17: Acme's months (paid on the 28th), Brook Farm's weeks
-- (paid on Fridays); the AE re-enrolment calendar projects their last period past the year end.
DECLARE @p int = 1
WHILE @p <= 53
BEGIN
  IF @p <= 12 INSERT INTO [dbo].[tblCompanyMonth] (lngFKCompany, lngMonthNumber, dtmMonthStartDate, dtmMonthEndDate, dtmPayDate) VALUES (1, @p, DATEADD(month, @p - 1, '20160406'), DATEADD(day, -1, DATEADD(month, @p, '20160406')), DATEADD(month, @p - 1, '20160428'))
  INSERT INTO [dbo].[tblCompanyWeek] (lngFKCompany, lngWeekNumber, dtmWeekStartDate, dtmWeekEndDate, dtmPayDate) VALUES (2, @p, DATEADD(day, 7 * (@p - 1), '20160406'), DATEADD(day, 7 * @p - 1, '20160406'), DATEADD(day, 7 * (@p - 1), '20160408'))
  SET @p = @p + 1
END
GO
