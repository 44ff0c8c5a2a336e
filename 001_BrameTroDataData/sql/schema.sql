-- The data library's stored procedures for PostgreSQL: one function in schema dbo per procedure
-- name the SQL/*_Methods classes call (SqlHelper runs SELECT * FROM dbo.<name>($1, $2, ...)).
-- Parameters follow the methods' order; column names follow the Business info classes and the
-- service's wire types. Load on a fresh database as its owner: psql -v ON_ERROR_STOP=1 -f schema.sql
CREATE SCHEMA dbo;

CREATE TABLE dbo.Application (
    "AppID" serial PRIMARY KEY,
    "AppName" text,
    "CreateDate" timestamp
);

CREATE TABLE dbo.ApplicationVersion (
    "AppVersionID" serial PRIMARY KEY,
    "AppID" integer,
    "Major" integer,
    "Minor" integer,
    "Build" integer,
    "Revision" integer,
    "ReleaseDate" timestamp
);

CREATE TABLE dbo.FF_Country (
    "CountryID" serial PRIMARY KEY,
    "Country" text,
    "CreateDate" timestamp
);

CREATE TABLE dbo.FF_State (
    "StateID" serial PRIMARY KEY,
    "CountryID" integer,
    "State" text,
    "StateLink" text,
    "NoCity" boolean,
    "CreateDate" timestamp
);

CREATE TABLE dbo.FF_Category (
    "CategoryID" serial PRIMARY KEY,
    "Category" text,
    "CreateDate" timestamp
);

CREATE TABLE dbo.FF_SubCategory (
    "SubCategoryID" serial PRIMARY KEY,
    "CategoryID" integer,
    "SubCategory" text,
    "SubCategoryLink" text,
    "CreateDate" timestamp
);

CREATE TABLE dbo.Registration (
    "RegistrationID" serial PRIMARY KEY,
    "ComputerName" text,
    "MACAddress" text,
    "CPUID" text,
    "UserName" text,
    "UserCompany" text,
    "UserEmail" text,
    "UserPhone" text,
    "RegistrationCode" text,
    "RegistrationDate" timestamp,
    "StartDate" timestamp,
    "Registered" boolean,
    "UseCount" integer
);

CREATE TABLE dbo.UseLog (
    "UseLogID" bigserial PRIMARY KEY,
    "RegistrationID" integer,
    "IP" text,
    "LastLogInDate" timestamp,
    "LogInCount" integer
);

-- Applications
CREATE FUNCTION dbo.ApplicationGet(integer) RETURNS SETOF dbo.Application LANGUAGE sql AS
$$ SELECT * FROM dbo.Application WHERE "AppID" = $1 $$;
CREATE FUNCTION dbo.ApplicationList() RETURNS SETOF dbo.Application LANGUAGE sql AS
$$ SELECT * FROM dbo.Application ORDER BY "AppID" $$;
CREATE FUNCTION dbo.ApplicationAdd(text, timestamp) RETURNS integer LANGUAGE sql AS
$$ INSERT INTO dbo.Application ("AppName", "CreateDate") VALUES ($1, $2) RETURNING "AppID" $$;
CREATE FUNCTION dbo.ApplicationUpdate(integer, text, timestamp) RETURNS void LANGUAGE sql AS
$$ UPDATE dbo.Application SET "AppName" = $2, "CreateDate" = $3 WHERE "AppID" = $1 $$;
CREATE FUNCTION dbo.ApplicationDelete(integer) RETURNS void LANGUAGE sql AS
$$ DELETE FROM dbo.Application WHERE "AppID" = $1 $$;

-- Application versions
CREATE FUNCTION dbo.ApplicationVersionGet(integer) RETURNS SETOF dbo.ApplicationVersion LANGUAGE sql AS
$$ SELECT * FROM dbo.ApplicationVersion WHERE "AppVersionID" = $1 $$;
CREATE FUNCTION dbo.ApplicationVersionList() RETURNS SETOF dbo.ApplicationVersion LANGUAGE sql AS
$$ SELECT * FROM dbo.ApplicationVersion ORDER BY "AppVersionID" $$;
CREATE FUNCTION dbo.ApplicationVersionGetByApplication(integer) RETURNS SETOF dbo.ApplicationVersion LANGUAGE sql AS
$$ SELECT * FROM dbo.ApplicationVersion WHERE "AppID" = $1 ORDER BY "Major", "Minor", "Build", "Revision" $$;
CREATE FUNCTION dbo.ApplicationVersionGetLatestByApplication(integer) RETURNS SETOF dbo.ApplicationVersion LANGUAGE sql AS
$$ SELECT * FROM dbo.ApplicationVersion WHERE "AppID" = $1
   ORDER BY "Major" DESC, "Minor" DESC, "Build" DESC, "Revision" DESC LIMIT 1 $$;
CREATE FUNCTION dbo.ApplicationVersionAdd(integer, integer, integer, integer, integer, timestamp) RETURNS integer LANGUAGE sql AS
$$ INSERT INTO dbo.ApplicationVersion ("AppID", "Major", "Minor", "Build", "Revision", "ReleaseDate")
   VALUES ($1, $2, $3, $4, $5, $6) RETURNING "AppVersionID" $$;
CREATE FUNCTION dbo.ApplicationVersionUpdate(integer, integer, integer, integer, integer, integer, timestamp) RETURNS void LANGUAGE sql AS
$$ UPDATE dbo.ApplicationVersion SET "AppID" = $2, "Major" = $3, "Minor" = $4, "Build" = $5, "Revision" = $6, "ReleaseDate" = $7
   WHERE "AppVersionID" = $1 $$;
CREATE FUNCTION dbo.ApplicationVersionDelete(integer) RETURNS void LANGUAGE sql AS
$$ DELETE FROM dbo.ApplicationVersion WHERE "AppVersionID" = $1 $$;

-- Countries
CREATE FUNCTION dbo.FF_CountryGet(integer) RETURNS SETOF dbo.FF_Country LANGUAGE sql AS
$$ SELECT * FROM dbo.FF_Country WHERE "CountryID" = $1 $$;
CREATE FUNCTION dbo.FF_CountryGetByName(text) RETURNS SETOF dbo.FF_Country LANGUAGE sql AS
$$ SELECT * FROM dbo.FF_Country WHERE "Country" = $1 $$;
CREATE FUNCTION dbo.FF_CountryList() RETURNS SETOF dbo.FF_Country LANGUAGE sql AS
$$ SELECT * FROM dbo.FF_Country ORDER BY "CountryID" $$;
CREATE FUNCTION dbo.FF_CountryAdd(text, timestamp) RETURNS integer LANGUAGE sql AS
$$ INSERT INTO dbo.FF_Country ("Country", "CreateDate") VALUES ($1, $2) RETURNING "CountryID" $$;
CREATE FUNCTION dbo.FF_CountryUpdate(integer, text, timestamp) RETURNS void LANGUAGE sql AS
$$ UPDATE dbo.FF_Country SET "Country" = $2, "CreateDate" = $3 WHERE "CountryID" = $1 $$;
CREATE FUNCTION dbo.FF_CountryDelete(integer) RETURNS void LANGUAGE sql AS
$$ DELETE FROM dbo.FF_Country WHERE "CountryID" = $1 $$;
CREATE FUNCTION dbo.FF_CountryListXML() RETURNS TABLE ("XMLString" text) LANGUAGE sql AS
$$ SELECT xmlelement(name "ArrayOfFF_CountryInfo", xmlagg(xmlelement(name "FF_CountryInfo",
       xmlforest("CountryID", "Country", "CreateDate")) ORDER BY "CountryID"))::text
   FROM dbo.FF_Country $$;

-- States
CREATE FUNCTION dbo.FF_StateGet(integer) RETURNS SETOF dbo.FF_State LANGUAGE sql AS
$$ SELECT * FROM dbo.FF_State WHERE "StateID" = $1 $$;
CREATE FUNCTION dbo.FF_StateGetByLink(text) RETURNS SETOF dbo.FF_State LANGUAGE sql AS
$$ SELECT * FROM dbo.FF_State WHERE "StateLink" = $1 $$;
CREATE FUNCTION dbo.FF_StateList() RETURNS SETOF dbo.FF_State LANGUAGE sql AS
$$ SELECT * FROM dbo.FF_State ORDER BY "StateID" $$;
CREATE FUNCTION dbo.FF_StateGetByFF_Country(integer) RETURNS SETOF dbo.FF_State LANGUAGE sql AS
$$ SELECT * FROM dbo.FF_State WHERE "CountryID" = $1 ORDER BY "StateID" $$;
CREATE FUNCTION dbo.FF_StateAdd(integer, text, text, boolean, timestamp) RETURNS integer LANGUAGE sql AS
$$ INSERT INTO dbo.FF_State ("CountryID", "State", "StateLink", "NoCity", "CreateDate")
   VALUES ($1, $2, $3, $4, $5) RETURNING "StateID" $$;
CREATE FUNCTION dbo.FF_StateUpdate(integer, integer, text, text, boolean, timestamp) RETURNS void LANGUAGE sql AS
$$ UPDATE dbo.FF_State SET "CountryID" = $2, "State" = $3, "StateLink" = $4, "NoCity" = $5, "CreateDate" = $6
   WHERE "StateID" = $1 $$;
CREATE FUNCTION dbo.FF_StateDelete(integer) RETURNS void LANGUAGE sql AS
$$ DELETE FROM dbo.FF_State WHERE "StateID" = $1 $$;
CREATE FUNCTION dbo.FF_StateListXML() RETURNS TABLE ("XMLString" text) LANGUAGE sql AS
$$ SELECT xmlelement(name "ArrayOfFF_StateInfo", xmlagg(xmlelement(name "FF_StateInfo",
       xmlforest("StateID", "CountryID", "State", "StateLink", "NoCity", "CreateDate")) ORDER BY "StateID"))::text
   FROM dbo.FF_State $$;

-- Categories
CREATE FUNCTION dbo.FF_CategoryGet(integer) RETURNS SETOF dbo.FF_Category LANGUAGE sql AS
$$ SELECT * FROM dbo.FF_Category WHERE "CategoryID" = $1 $$;
CREATE FUNCTION dbo.FF_CategoryList() RETURNS SETOF dbo.FF_Category LANGUAGE sql AS
$$ SELECT * FROM dbo.FF_Category ORDER BY "CategoryID" $$;
CREATE FUNCTION dbo.FF_CategoryAdd(text, timestamp) RETURNS integer LANGUAGE sql AS
$$ INSERT INTO dbo.FF_Category ("Category", "CreateDate") VALUES ($1, $2) RETURNING "CategoryID" $$;
CREATE FUNCTION dbo.FF_CategoryUpdate(integer, text, timestamp) RETURNS void LANGUAGE sql AS
$$ UPDATE dbo.FF_Category SET "Category" = $2, "CreateDate" = $3 WHERE "CategoryID" = $1 $$;
CREATE FUNCTION dbo.FF_CategoryDelete(integer) RETURNS void LANGUAGE sql AS
$$ DELETE FROM dbo.FF_Category WHERE "CategoryID" = $1 $$;
CREATE FUNCTION dbo.FF_CategoryListXML() RETURNS TABLE ("XMLString" text) LANGUAGE sql AS
$$ SELECT xmlelement(name "ArrayOfFF_CategoryInfo", xmlagg(xmlelement(name "FF_CategoryInfo",
       xmlforest("CategoryID", "Category", "CreateDate")) ORDER BY "CategoryID"))::text
   FROM dbo.FF_Category $$;

-- Sub-categories
CREATE FUNCTION dbo.FF_SubCategoryGet(integer) RETURNS SETOF dbo.FF_SubCategory LANGUAGE sql AS
$$ SELECT * FROM dbo.FF_SubCategory WHERE "SubCategoryID" = $1 $$;
CREATE FUNCTION dbo.FF_SubCategoryList() RETURNS SETOF dbo.FF_SubCategory LANGUAGE sql AS
$$ SELECT * FROM dbo.FF_SubCategory ORDER BY "SubCategoryID" $$;
CREATE FUNCTION dbo.FF_SubCategoryGetByFF_Category(integer) RETURNS SETOF dbo.FF_SubCategory LANGUAGE sql AS
$$ SELECT * FROM dbo.FF_SubCategory WHERE "CategoryID" = $1 ORDER BY "SubCategoryID" $$;
CREATE FUNCTION dbo.FF_SubCategoryAdd(integer, text, text, timestamp) RETURNS integer LANGUAGE sql AS
$$ INSERT INTO dbo.FF_SubCategory ("CategoryID", "SubCategory", "SubCategoryLink", "CreateDate")
   VALUES ($1, $2, $3, $4) RETURNING "SubCategoryID" $$;
CREATE FUNCTION dbo.FF_SubCategoryUpdate(integer, integer, text, text, timestamp) RETURNS void LANGUAGE sql AS
$$ UPDATE dbo.FF_SubCategory SET "CategoryID" = $2, "SubCategory" = $3, "SubCategoryLink" = $4, "CreateDate" = $5
   WHERE "SubCategoryID" = $1 $$;
CREATE FUNCTION dbo.FF_SubCategoryDelete(integer) RETURNS void LANGUAGE sql AS
$$ DELETE FROM dbo.FF_SubCategory WHERE "SubCategoryID" = $1 $$;
CREATE FUNCTION dbo.FF_SubCategoryListXML() RETURNS TABLE ("XMLString" text) LANGUAGE sql AS
$$ SELECT xmlelement(name "ArrayOfFF_SubCategoryInfo", xmlagg(xmlelement(name "FF_SubCategoryInfo",
       xmlforest("SubCategoryID", "CategoryID", "SubCategory", "SubCategoryLink", "CreateDate")) ORDER BY "SubCategoryID"))::text
   FROM dbo.FF_SubCategory $$;

-- Registrations
CREATE FUNCTION dbo.RegistrationGet(integer) RETURNS SETOF dbo.Registration LANGUAGE sql AS
$$ SELECT * FROM dbo.Registration WHERE "RegistrationID" = $1 $$;
CREATE FUNCTION dbo.RegistrationGetBy_MAC_CPU(text, text) RETURNS SETOF dbo.Registration LANGUAGE sql AS
$$ SELECT * FROM dbo.Registration WHERE "MACAddress" = $1 AND "CPUID" = $2 ORDER BY "RegistrationID" $$;
CREATE FUNCTION dbo.RegistrationGetBy_Email_RegCd(text, text) RETURNS SETOF dbo.Registration LANGUAGE sql AS
$$ SELECT * FROM dbo.Registration WHERE "UserEmail" = $1 AND "RegistrationCode" = $2 ORDER BY "RegistrationID" $$;
CREATE FUNCTION dbo.RegistrationGetBy_Email(text) RETURNS SETOF dbo.Registration LANGUAGE sql AS
$$ SELECT * FROM dbo.Registration WHERE "UserEmail" = $1 ORDER BY "RegistrationID" $$;
CREATE FUNCTION dbo.RegistrationList() RETURNS SETOF dbo.Registration LANGUAGE sql AS
$$ SELECT * FROM dbo.Registration ORDER BY "RegistrationID" $$;
CREATE FUNCTION dbo.RegistrationList_NotRegistered() RETURNS SETOF dbo.Registration LANGUAGE sql AS
$$ SELECT * FROM dbo.Registration WHERE NOT "Registered" ORDER BY "RegistrationID" $$;
CREATE FUNCTION dbo.RegistrationAdd(text, text, text, text, text, text, text, text, timestamp, timestamp, boolean, integer)
RETURNS integer LANGUAGE sql AS
$$ INSERT INTO dbo.Registration ("ComputerName", "MACAddress", "CPUID", "UserName", "UserCompany", "UserEmail", "UserPhone",
       "RegistrationCode", "RegistrationDate", "StartDate", "Registered", "UseCount")
   VALUES ($1, $2, $3, $4, $5, $6, $7, $8, $9, $10, $11, $12) RETURNING "RegistrationID" $$;
CREATE FUNCTION dbo.RegistrationUpdate(integer, text, text, text, text, text, text, text, text, timestamp, timestamp, boolean, integer)
RETURNS void LANGUAGE sql AS
$$ UPDATE dbo.Registration SET "ComputerName" = $2, "MACAddress" = $3, "CPUID" = $4, "UserName" = $5, "UserCompany" = $6,
       "UserEmail" = $7, "UserPhone" = $8, "RegistrationCode" = $9, "RegistrationDate" = $10, "StartDate" = $11,
       "Registered" = $12, "UseCount" = $13
   WHERE "RegistrationID" = $1 $$;
CREATE FUNCTION dbo.RegistrationDelete(integer) RETURNS void LANGUAGE sql AS
$$ DELETE FROM dbo.Registration WHERE "RegistrationID" = $1 $$;
-- A trial: an unregistered row that starts now.
CREATE FUNCTION dbo.Registration_RegisterTrial(text, text, text, text, text, text, text) RETURNS integer LANGUAGE sql AS
$$ INSERT INTO dbo.Registration ("ComputerName", "MACAddress", "CPUID", "UserName", "UserCompany", "UserEmail", "UserPhone",
       "StartDate", "Registered", "UseCount")
   VALUES ($1, $2, $3, $4, $5, $6, $7, localtimestamp, false, 0) RETURNING "RegistrationID" $$;
-- Stores the contact fields and code on the row, marks it registered and dates it now.
CREATE FUNCTION dbo.Registration_Register(integer, text, text, text, text, text, text, text, text) RETURNS void LANGUAGE sql AS
$$ UPDATE dbo.Registration SET "ComputerName" = $2, "MACAddress" = $3, "CPUID" = $4, "UserName" = $5, "UserCompany" = $6,
       "UserEmail" = $7, "UserPhone" = $8, "RegistrationCode" = $9, "Registered" = true, "RegistrationDate" = localtimestamp
   WHERE "RegistrationID" = $1 $$;
-- Each registration with its use-log totals, the most used first.
CREATE FUNCTION dbo.RegistrationList_Usage()
RETURNS TABLE ("RegistrationID" integer, "ComputerName" text, "UserName" text, "UserEmail" text, "Registered" boolean,
    "UseCount" integer, "LogInCount" bigint, "LastLogInDate" timestamp) LANGUAGE sql AS
$$ SELECT r."RegistrationID", r."ComputerName", r."UserName", r."UserEmail", r."Registered", r."UseCount",
       coalesce(sum(u."LogInCount"), 0), max(u."LastLogInDate")
   FROM dbo.Registration r LEFT JOIN dbo.UseLog u ON u."RegistrationID" = r."RegistrationID"
   GROUP BY r."RegistrationID" ORDER BY 7 DESC, r."RegistrationID" $$;

-- Use log
CREATE FUNCTION dbo.UseLogGet(bigint) RETURNS SETOF dbo.UseLog LANGUAGE sql AS
$$ SELECT * FROM dbo.UseLog WHERE "UseLogID" = $1 $$;
CREATE FUNCTION dbo.UseLogList() RETURNS SETOF dbo.UseLog LANGUAGE sql AS
$$ SELECT * FROM dbo.UseLog ORDER BY "UseLogID" $$;
CREATE FUNCTION dbo.UseLogGetByRegistration(integer) RETURNS SETOF dbo.UseLog LANGUAGE sql AS
$$ SELECT * FROM dbo.UseLog WHERE "RegistrationID" = $1 ORDER BY "UseLogID" $$;
CREATE FUNCTION dbo.UseLogGetByRegistrationIP(integer, text) RETURNS SETOF dbo.UseLog LANGUAGE sql AS
$$ SELECT * FROM dbo.UseLog WHERE "RegistrationID" = $1 AND "IP" = $2 ORDER BY "UseLogID" $$;
CREATE FUNCTION dbo.UseLogGetByIP(text) RETURNS SETOF dbo.UseLog LANGUAGE sql AS
$$ SELECT * FROM dbo.UseLog WHERE "IP" = $1 ORDER BY "UseLogID" $$;
CREATE FUNCTION dbo.UseLogAdd(integer, text, timestamp, integer) RETURNS bigint LANGUAGE sql AS
$$ INSERT INTO dbo.UseLog ("RegistrationID", "IP", "LastLogInDate", "LogInCount") VALUES ($1, $2, $3, $4) RETURNING "UseLogID" $$;
CREATE FUNCTION dbo.UseLogUpdate(bigint, integer, text, timestamp, integer) RETURNS void LANGUAGE sql AS
$$ UPDATE dbo.UseLog SET "RegistrationID" = $2, "IP" = $3, "LastLogInDate" = $4, "LogInCount" = $5 WHERE "UseLogID" = $1 $$;
CREATE FUNCTION dbo.UseLogDelete(bigint) RETURNS void LANGUAGE sql AS
$$ DELETE FROM dbo.UseLog WHERE "UseLogID" = $1 $$;
