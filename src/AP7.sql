-- AP7 schema used by AP208 (shift close). Loading it drops and recreates the tables.
DROP TABLE IF EXISTS SHIFT, OCHECK, SYSPARAM, APLOG;

CREATE TABLE SHIFT (
    ShiftID   varchar(2)  PRIMARY KEY,
    ShiftName varchar(20) NOT NULL DEFAULT '',
    TimeB     varchar(5)  NOT NULL DEFAULT '',
    TimeE     varchar(5)  NOT NULL DEFAULT ''
);
INSERT INTO SHIFT VALUES ('1', '早班', '07:00', '15:00'), ('2', '中班', '15:00', '23:00'), ('3', '晚班', '23:00', '07:00');

-- Bills: open ones have no OPDate; closing a shift gives them its ShiftID and ShiftName.
CREATE TABLE OCHECK (
    CheckNo   varchar(20) PRIMARY KEY,
    OPDate    date,
    BillTime  varchar(19) NOT NULL DEFAULT '',
    ShiftID   varchar(2)  NOT NULL DEFAULT '',
    ShiftName varchar(20) NOT NULL DEFAULT '',
    POSID     varchar(4)  NOT NULL DEFAULT '',
    UserID    varchar(10) NOT NULL DEFAULT ''
);

-- Parameters read by GetParamValue: StoreID, CustApp, OPDate (yyyy/MM/dd), ShiftReportCashCount,
-- ShiftReportByPOSID, ShiftReportByCasher.
CREATE TABLE SYSPARAM (
    ParamName  varchar(40)  PRIMARY KEY,
    ParamValue varchar(200) NOT NULL DEFAULT ''
);
INSERT INTO SYSPARAM VALUES ('StoreID', '001');

CREATE TABLE APLOG (
    LogID    serial       PRIMARY KEY,
    LogTime  timestamp    NOT NULL DEFAULT now(),
    UserID   varchar(10)  NOT NULL DEFAULT '',
    ProgID   varchar(40)  NOT NULL DEFAULT '',
    LogKey   varchar(40)  NOT NULL DEFAULT '',
    LogMsg   varchar(400) NOT NULL DEFAULT '',
    LogExtra varchar(400) NOT NULL DEFAULT ''
);
