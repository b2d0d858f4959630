CREATE TABLE IF NOT EXISTS ProductLevel (ProductLevelID INT PRIMARY KEY, ProductLevelCode TEXT, ProductLevelName TEXT);
CREATE TABLE IF NOT EXISTS TransferDataType (DataTypeID INT PRIMARY KEY, DataTypeName TEXT);
CREATE TABLE IF NOT EXISTS TransferDataLog (FromShopID INT, DestinationShopID INT, DataType INT, GroupType INT, FileName TEXT, LogDateTime DATETIME);
