-- Message texts read by LoadMessage: column 0 is the key, column 4 the text.
DROP TABLE IF EXISTS SYS_MESSAGE;
CREATE TABLE SYS_MESSAGE (
    MESSAGE_ID varchar(5) NOT NULL,
    APPID varchar(20),
    SYSID varchar(20),
    MODULEID varchar(20),
    MESSAGE_TEXT varchar(200)
);
INSERT INTO SYS_MESSAGE VALUES
    ('00012', '', '', '', 'The date is not valid (yyyymmdd).'),
    ('00013', '', '', '', 'The time is not valid (hh:mm:ss).');
