-- The tables that OBSABEX reads: prog_md5 in database Security, WebAccount in database Renletra.
CREATE TABLE prog_md5 (
    prog_name nvarchar(30) NOT NULL PRIMARY KEY,
    prog_md5 varchar(40),
    prog_file image
);

CREATE TABLE WebAccount (
    WA_EMail nvarchar(100),
    WA_SNo nvarchar(20) NOT NULL PRIMARY KEY,
    WA_Name nvarchar(50),
    WA_ID nvarchar(10)
);
