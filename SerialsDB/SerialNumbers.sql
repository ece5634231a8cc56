-- The file database SerialNumbers.snd (DBType.Access), as SQLite for the Jet stand-in in stubs/.
CREATE TABLE Categories (
    CatID INTEGER PRIMARY KEY AUTOINCREMENT,
    Category VARCHAR(50) NOT NULL
);

CREATE TABLE SerialNums (
    AppID INTEGER PRIMARY KEY AUTOINCREMENT,
    App VARCHAR(128) NOT NULL,
    SerialNum VARCHAR(255) NOT NULL,
    CatID INTEGER NOT NULL REFERENCES Categories (CatID)
);

CREATE VIEW vwSerialNums AS
    SELECT SerialNums.AppID AS AppID, SerialNums.App AS App, SerialNums.SerialNum AS SerialNum,
           SerialNums.CatID AS CatID, Categories.Category AS Category
    FROM SerialNums INNER JOIN Categories ON SerialNums.CatID = Categories.CatID;
