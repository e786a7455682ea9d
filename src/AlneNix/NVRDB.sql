-- Schema of the recorder's database (CNVRDB): recording files and alarm log.
CREATE TABLE IF NOT EXISTS T_file (
    SN INTEGER NOT NULL,          -- serial number of the drive that holds the file
    FileName TEXT NOT NULL,       -- file name in the drive's record folder
    RecNo INTEGER NOT NULL DEFAULT 0,
    MAC TEXT,
    CameraName TEXT,
    Status INTEGER NOT NULL DEFAULT 0,  -- TxEnum.FileStatus
    UseSpace INTEGER NOT NULL DEFAULT 0,
    StartTime INTEGER NOT NULL DEFAULT 0,  -- seconds since 1970 UTC
    EndTime INTEGER NOT NULL DEFAULT 0,
    Open INTEGER NOT NULL DEFAULT 0,    -- 1 while a writer holds the file
    ErrorNum INTEGER NOT NULL DEFAULT 0,
    PRIMARY KEY (SN, FileName)
);
CREATE TABLE IF NOT EXISTS T_alarm (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    RecNo INTEGER NOT NULL,
    Type INTEGER NOT NULL,        -- TxEnum.AlarmLogType
    MAC TEXT,
    CameraName TEXT,
    StartTime INTEGER NOT NULL,
    EndTime INTEGER NOT NULL
);
