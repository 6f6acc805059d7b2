-- Database Superior: the fees that FeeList keeps. The Insert relies on this column order.
CREATE TABLE Fee (
    SID int NOT NULL PRIMARY KEY,
    SName nvarchar(50),
    SClass nvarchar(10),
    April nvarchar(10),
    May nvarchar(10),
    June nvarchar(10),
    July nvarchar(10),
    August nvarchar(10),
    September nvarchar(10),
    October nvarchar(10),
    November nvarchar(10),
    December nvarchar(10),
    January nvarchar(10),
    February nvarchar(10),
    March nvarchar(10)
);
