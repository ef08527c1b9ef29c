-- CostEstimation (PC-PACK-CES): the tables the program reads and writes.
-- Oracle DDL that MariaDB also reads with sql_mode=ORACLE (see stubs/start-db.sh).
-- Column names are in upper case: a SELECT * returns them as declared here, and the grids
-- look columns up by these names.

DROP TABLE IF EXISTS PROJECTS;
DROP TABLE IF EXISTS COST_DRIVERS;
DROP TABLE IF EXISTS COMMON_CONST;
DROP TABLE IF EXISTS USERS;
DROP TABLE IF EXISTS C009;
DROP TABLE IF EXISTS C008;
DROP TABLE IF EXISTS C016;

-- Past projects: size counts (simple/medium/complex) and cost-driver ratings.
-- PTYP: 0 = create new system, 1 = customize system.
CREATE TABLE PROJECTS (
    PROJECT_ID    NUMBER(10)     NOT NULL,
    PROJECT_NAME  VARCHAR2(200)  NOT NULL,
    PROJECT_DESC  VARCHAR2(1000),
    PTYP          NUMBER(1)      DEFAULT 0 NOT NULL,
    STARTDATE     DATE,
    ENDDATE       DATE,
    NDEV          NUMBER(10),
    AEXP          NUMBER,
    PEXP          NUMBER,
    LTEXP         NUMBER,
    ACAP          NUMBER,
    PCAP          NUMBER,
    PCON          NUMBER,
    TOOL          NUMBER,
    PARTNER       NUMBER,
    SCRS          NUMBER(10),
    SCRM          NUMBER(10),
    SCRC          NUMBER(10),
    FUNCS         NUMBER(10),
    FUNCM         NUMBER(10),
    FUNCC         NUMBER(10),
    RPTS          NUMBER(10),
    RPTM          NUMBER(10),
    RPTC          NUMBER(10),
    TBLS          NUMBER(10),
    FLDS          NUMBER(10),
    SOFT_RELY     NUMBER,
    DOCU          NUMBER,
    WRK_HOUR      NUMBER(15,2),
    AMOUNT        NUMBER(15,2),
    EST_WRK_HOUR  NUMBER(15,2)   DEFAULT 0,
    EST_AMOUNT    NUMBER(15,2)   DEFAULT 0,
    CONSTRAINT PK_PROJECTS PRIMARY KEY (PROJECT_ID)
);

-- Column order matters: frmCostDrivers_1 inserts by position.
CREATE TABLE COST_DRIVERS (
    ACTFLG         VARCHAR2(1)    DEFAULT 'A' NOT NULL,
    DRIVER_ID      VARCHAR2(20)   NOT NULL,
    DRIVER_NAME    VARCHAR2(100)  NOT NULL,
    DESCRIPTION    VARCHAR2(500),
    DRIVER_WEIGHT  NUMBER(15,2),
    DRIVER_RANGE   NUMBER(10),
    CONSTRAINT PK_COST_DRIVERS PRIMARY KEY (DRIVER_ID)
);

-- Constants of the nearest-neighbour method. Column order matters: frmConstValue inserts
-- (name, value, user, workstation, SYSDATE) by position.
CREATE TABLE COMMON_CONST (
    CONST_NAME   VARCHAR2(50)  NOT NULL,
    CONST_VALUE  NUMBER,
    CRT_USER     VARCHAR2(20),
    CRT_WKS      VARCHAR2(50),
    CRT_DATE     DATE,
    CONSTRAINT PK_COMMON_CONST PRIMARY KEY (CONST_NAME)
);

-- Users. ACTFLG: A = active, D = disabled. PASSWORD is kept as plain text.
CREATE TABLE USERS (
    ACTFLG    VARCHAR2(1)    DEFAULT 'A' NOT NULL,
    UNAME     VARCHAR2(20)   NOT NULL,
    FULLNAME  VARCHAR2(100),
    PASSWORD  VARCHAR2(50),
    LOGIN     DATE,
    LOGOUT    DATE,
    CONSTRAINT PK_USERS PRIMARY KEY (UNAME)
);

-- Systems (software packages); this program is CES.
CREATE TABLE C016 (
    SWP_CODE  VARCHAR2(10)   NOT NULL,
    SRTORD    NUMBER(10),
    SWP_NAME  VARCHAR2(100),
    CONSTRAINT PK_C016 PRIMARY KEY (SWP_CODE)
);

-- Menu functions of each system; MENU_ID is the form's name.
CREATE TABLE C008 (
    ACTFLG     VARCHAR2(1)    DEFAULT 'A' NOT NULL,
    SWP_CODE   VARCHAR2(10)   NOT NULL,
    MENU_ID    VARCHAR2(50)   NOT NULL,
    MENU_NAME  VARCHAR2(100),
    CONSTRAINT PK_C008 PRIMARY KEY (SWP_CODE, MENU_ID)
);

-- Which user may open which function. Column order matters: frmAssignFunc and frmAssignUser
-- insert ('A', uname, swp_code, menu_id, 'Y', user, workstation, SYSDATE, ' ', '0.0.0.0').
CREATE TABLE C009 (
    ACTFLG       VARCHAR2(1)    DEFAULT 'A' NOT NULL,
    UNAME        VARCHAR2(20)   NOT NULL,
    SWP_CODE     VARCHAR2(10)   NOT NULL,
    MENU_ID      VARCHAR2(50)   NOT NULL,
    PERMITTED    VARCHAR2(1)    DEFAULT 'Y',
    CRT_USER     VARCHAR2(20),
    CRT_WKS      VARCHAR2(50),
    CRT_DATE     DATE,
    NOTE         VARCHAR2(200),
    PGM_VERSION  VARCHAR2(20)
);
