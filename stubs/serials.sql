-- The SQL Server database "serials" as PostgreSQL, for the SqlClient stand-in: the tables and view
-- of the file database, and the three stored procedures as functions.
CREATE TABLE Categories (
    CatID serial PRIMARY KEY,
    Category varchar(50) NOT NULL
);

CREATE TABLE SerialNums (
    AppID serial PRIMARY KEY,
    App varchar(128) NOT NULL,
    SerialNum varchar(255) NOT NULL,
    CatID integer NOT NULL REFERENCES Categories (CatID)
);

CREATE VIEW vwSerialNums AS
    SELECT SerialNums.AppID, SerialNums.App, SerialNums.SerialNum, SerialNums.CatID, Categories.Category
    FROM SerialNums INNER JOIN Categories ON SerialNums.CatID = Categories.CatID;

CREATE FUNCTION spFindNums(SearchString text) RETURNS SETOF vwSerialNums AS $$
    SELECT * FROM vwSerialNums WHERE App ILIKE '%' || SearchString || '%';
$$ LANGUAGE sql;

CREATE FUNCTION spSearchNums(SearchString text)
    RETURNS TABLE ("Category" varchar, "Application" varchar, "Serial Number" varchar) AS $$
    SELECT Category, App, SerialNum FROM vwSerialNums WHERE App ILIKE '%' || SearchString || '%';
$$ LANGUAGE sql;

CREATE FUNCTION spGetNumsForCat(CategoryID integer) RETURNS SETOF vwSerialNums AS $$
    SELECT * FROM vwSerialNums WHERE CatID = CategoryID;
$$ LANGUAGE sql;
