-- =============================================================================================
-- Database/Seed.sql - the smallest data a user needs to begin, in plain T-SQL, loaded after
-- Schema.sql through the SQL Server stand-in (statements separated by GO lines):
--   * one branch, aliased HEADOFFICE (the sale order pages and the 010 APIs find the branch with
--     "SELECT TBraCode FROM VS4TBranch WHERE TBraTBrTAlias='HEADOFFICE'");
--   * one user, admin, linked to one employee, ADMIN;
--   * one ASP.NET Identity user, apiuser, of the Web API's /Token;
--   * the sale order book DM that the sale order page (SaleOrder.aspx.vb DefaultBook) uses;
--   * the VS4TSystem values the code reads by name.
-- Nothing more: tests add their own rows.
-- =============================================================================================

-- ---------------------------------------------------------------------------------------------
-- Branch. '00' is the branch code the pages fall back on (SaleOrder.aspx.vb / SONew.aspx.vb
-- ActiveBranchCode, ReservationController braCode).
INSERT INTO VS4TBranch (TBraCode, TBraName, TBraName2, TBraTBrTAlias)
VALUES ('00', 'Head Office', 'Head Office', 'HEADOFFICE')
GO

-- ---------------------------------------------------------------------------------------------
-- Employee of the seeded user. The login page shows its TEmpFullName (no VS4TARHolder row has
-- this code); api/System/Login joins TEmpTBraCode to VS4TBranch.
INSERT INTO VS4TEmployee (TEmpCode, TEmpFullName, TEmpFullName2, TEmpTBraCode)
VALUES ('ADMIN', 'Administrator', 'Administrator', '00')
GO

-- ---------------------------------------------------------------------------------------------
-- User: name admin, password admin.
-- The login page (002 _Default.aspx.vb btnlogin_Click) finds the user with
--   Select * from VS4TUser Where TUsrName = ? and TUsrPassword = ?
-- where the password parameter is
--   StandardObject.CalculateMD5(StandardObject.EncryptBS(<typed password>, SystemPassword))
-- and SystemPassword is the literal "<SYSTEM_PASSWORD>" in _Default.aspx.vb. EncryptBS XORs each
-- character with the key's character at the same position (key repeated): "admin" becomes
-- "]74::"; CalculateMD5 is the lower-case hex MD5 of its ASCII bytes:
--   4b6bd77e73a3dd4038610c1516b6a09f
-- (computed by running those two functions, copied verbatim from 003 StandardObject.vb).
-- Level 2: the pages treat 0 as a salesperson (own orders and customers only, credit check),
-- 1 as a supervisor (own and subordinates' orders) and 2 or more as seeing everything.
-- TUsrDisable 1 refuses the login; TUsrSecurity / TUsrProjectLevel are read (not checked) by
-- api/System/Login.
INSERT INTO VS4TUser (TUsrName, TUsrPassword, TUsrTEmpCode, TUsrFullName, TUsrDisable, TUsrSecurity, TUsrLevel, TUsrProjectLevel)
VALUES ('admin', '4b6bd77e73a3dd4038610c1516b6a09f', 'ADMIN', 'Administrator', 0, 0, 2, 0)
GO

-- The link the login page follows from TUsrID to the employee code (TUsETUsrID -> TUsETEmpCode).
INSERT INTO VS4TUserEmployee (TUsETUsrID, TUsETEmpCode)
SELECT TUsrID, 'ADMIN' FROM VS4TUser WHERE TUsrName = 'admin'
GO

-- ASP.NET Identity user of the Web API's /Token endpoint: name apiuser, password Api-pass1.
-- PasswordHash made once by Identity's own hasher (Microsoft.AspNet.Identity.PasswordHasher
-- .HashPassword("Api-pass1")); the token's identity carries the SecurityStamp as a claim.
INSERT INTO AspNetUsers (Id, Email, EmailConfirmed, PasswordHash, SecurityStamp, PhoneNumberConfirmed, TwoFactorEnabled, LockoutEnabled, AccessFailedCount, UserName)
VALUES ('5d8c2f0e-4a7b-4c1e-9f3a-1b2c3d4e5f60', 'apiuser@syrono.local', 0, 'AMWlOE2xRNx6xTBhdgaorB2X2LY4VlC7K9iw7mrk83iEeFCvWceJKLFMtO+nFya+8A==', '0b7e4c8a-2d5f-4e61-8a93-6c1d2e3f4a5b', 0, 0, 0, 0, 'apiuser')
GO

-- ---------------------------------------------------------------------------------------------
-- Sale order book DM: the book SaleOrder.aspx.vb writes to VS4TSO.TSODTSBkCode and passes to
-- GetCode16; TSBKDocCode is the book's part of the document number.
INSERT INTO VS4TSOBook (TSBKCode, TSBKName, TSBKName2, TSBKDocCode)
VALUES ('DM', 'Sale Order', 'Sale Order', 'SO')
GO
-- Book SD: the booking pages' book (SONew.aspx.vb DefaultBook).
INSERT INTO VS4TSOBook (TSBKCode, TSBKName, TSBKName2, TSBKDocCode)
VALUES ('SD', 'Booking', 'Booking', 'SD')
GO

-- ---------------------------------------------------------------------------------------------
-- System values read by name (Database2Object.GetSystemValue3 -> VS4TSystem.TSysValue by TSysName):
--   DefaultSOVATType            Sale_Order_Main_Detail.aspx.vb: the VAT type a sale order opens
--                               with (0 no VAT, 1 VAT added on top, 2 VAT included); 1 is the
--                               page's own first choice, shown with its fixed 7% rate.
--   ARCREDITBALANCESKIPCHECK    SaleOrder.LinesAndCredit.aspx.vb: 0 runs the customer credit check on save
--                               (it applies to level-0 users and customers with a credit limit).
--   ARCREDITBALANCEIGNORECHEQUE SaleOrder.LinesAndCredit.aspx.vb: 0 counts pending cheques against the credit.
INSERT INTO VS4TSystem (TSysName, TSysValue) VALUES ('DefaultSOVATType', 1)
GO
INSERT INTO VS4TSystem (TSysName, TSysValue) VALUES ('ARCREDITBALANCESKIPCHECK', 0)
GO
INSERT INTO VS4TSystem (TSysName, TSysValue) VALUES ('ARCREDITBALANCEIGNORECHEQUE', 0)
GO

-- ---------------------------------------------------------------------------------------------
-- Document numbering (Database2Object.GetCode16 / isManualCode2): where each document type's
-- numbers are stored, how they are built ({BOOK} the book's document code, {YY}{MM} the date,
-- #### the running number) and whether they are typed by hand (TCodSupportManual 1).
INSERT INTO VS4TCode (TCodAlias, TCodName, TCodTable, TCodPrimaryKey, TCodFormat, TCodSupportManual)
VALUES ('WSO', 'Sale Order', 'VS4TSO', 'TSODNo', '{BOOK}{YY}{MM}-####', 0)
GO
INSERT INTO VS4TCode (TCodAlias, TCodName, TCodTable, TCodPrimaryKey, TCodFormat, TCodSupportManual)
VALUES ('WQUOTATION', 'Quotation', 'VS4TQuotation', 'TQuoNo', 'QT{YY}{MM}-####', 0)
GO

-- ---------------------------------------------------------------------------------------------
-- A customer and two products for a first sale order (SaleOrder.aspx): the customer picker lists
-- VS4TAR; the product picker lists VS4TPOSLastPrice rows of no customer (TPLPTARNCode ''), priced
-- by the customer's price channel (0 reads TPLPPrice1). The customer's credit limit is all available.
INSERT INTO VS4TAR (TARNCode, TARNName, TARNAddressBill, TARNPhone, TARNCreditDay, TARNPriceChannel, TARNCreditLimit, TARNCreditAvaiBal)
VALUES ('CUS001', 'First Customer', '1 Main Road', '02-000-0000', 30, 0, 100000, 100000)
GO
INSERT INTO VS4TPOSLastPrice (TPLPTPOSCode, TPLPTARNCode, TPLPTUntCode, TPLPName, TPLPPrice1)
VALUES ('PDT001', '', 'PCS', 'First product', 100), ('PDT002', '', 'BOX', 'Second product', 250)
GO
