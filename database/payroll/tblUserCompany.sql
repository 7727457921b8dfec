-- tblUserCompany: the user company rows, with the procedures of clsDALUserCompany.

CREATE TABLE [dbo].[tblUserCompany](
    [lngPKUserCompany] [int] IDENTITY(1,1) NOT NULL,
    [lngRTIActionAfterP32] [int] NOT NULL DEFAULT 0,
    [lngRTIActionAfterPayslip] [int] NOT NULL DEFAULT 0,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    [blnCompanyEdit] [bit] NOT NULL DEFAULT 0,
    [blnCompanyView] [bit] NOT NULL DEFAULT 0,
    [blnEmployeeBackProcess] [bit] NOT NULL DEFAULT 0,
    [blnEmployeeDelete] [bit] NOT NULL DEFAULT 0,
    [blnEmployeeEdit] [bit] NOT NULL DEFAULT 0,
    [blnEmployeeView] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKUserCompany] PRIMARY KEY ([lngPKUserCompany])
)
GO

CREATE PROCEDURE [dbo].[spSelect1UserCompany]
    @lngPK [int]
AS
SELECT lngPKUserCompany,
       lngFKCompany,
       lngFKUser,
       blnCompanyEdit,
       blnCompanyView,
       blnEmployeeBackProcess,
       blnEmployeeDelete,
       blnEmployeeEdit,
       blnEmployeeView
FROM [dbo].[tblUserCompany]
WHERE lngPKUserCompany = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllUserCompany]
AS
SELECT lngPKUserCompany,
       lngFKCompany,
       lngFKUser,
       blnCompanyEdit,
       blnCompanyView,
       blnEmployeeBackProcess,
       blnEmployeeDelete,
       blnEmployeeEdit,
       blnEmployeeView
FROM [dbo].[tblUserCompany]
GO

CREATE PROCEDURE [dbo].[spDelete1UserCompany]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblUserCompany]
WHERE lngPKUserCompany = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllUserCompany]
AS
DELETE FROM [dbo].[tblUserCompany]
GO

CREATE PROCEDURE [dbo].[spInsertUserCompany]
    @lngFKCompany [int],
    @lngFKUser [int],
    @blnCompanyEdit [bit],
    @blnCompanyView [bit],
    @blnEmployeeBackProcess [bit],
    @blnEmployeeDelete [bit],
    @blnEmployeeEdit [bit],
    @blnEmployeeView [bit]
AS
INSERT INTO [dbo].[tblUserCompany] (lngFKCompany, lngFKUser, blnCompanyEdit, blnCompanyView, blnEmployeeBackProcess, blnEmployeeDelete, blnEmployeeEdit, blnEmployeeView)
VALUES (@lngFKCompany, @lngFKUser, @blnCompanyEdit, @blnCompanyView, @blnEmployeeBackProcess, @blnEmployeeDelete, @blnEmployeeEdit, @blnEmployeeView)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateUserCompany]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKUser [int],
    @blnCompanyEdit [bit],
    @blnCompanyView [bit],
    @blnEmployeeBackProcess [bit],
    @blnEmployeeDelete [bit],
    @blnEmployeeEdit [bit],
    @blnEmployeeView [bit]
AS
UPDATE [dbo].[tblUserCompany]
SET lngFKCompany = @lngFKCompany,
    lngFKUser = @lngFKUser,
    blnCompanyEdit = @blnCompanyEdit,
    blnCompanyView = @blnCompanyView,
    blnEmployeeBackProcess = @blnEmployeeBackProcess,
    blnEmployeeDelete = @blnEmployeeDelete,
    blnEmployeeEdit = @blnEmployeeEdit,
    blnEmployeeView = @blnEmployeeView
WHERE lngPKUserCompany = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForUserCompanyByCompany]
    @lngFK [int]
AS
SELECT lngPKUserCompany,
       lngFKCompany,
       lngFKUser,
       blnCompanyEdit,
       blnCompanyView,
       blnEmployeeBackProcess,
       blnEmployeeDelete,
       blnEmployeeEdit,
       blnEmployeeView
FROM [dbo].[tblUserCompany]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForUserCompanyByUser]
    @lngFK [int]
AS
SELECT lngPKUserCompany,
       lngFKCompany,
       lngFKUser,
       blnCompanyEdit,
       blnCompanyView,
       blnEmployeeBackProcess,
       blnEmployeeDelete,
       blnEmployeeEdit,
       blnEmployeeView
FROM [dbo].[tblUserCompany]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForUserCompanyByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblUserCompany]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForUserCompanyByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblUserCompany]
WHERE lngFKUser = @lngFK
GO
