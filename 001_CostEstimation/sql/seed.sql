-- CostEstimation (PC-PACK-CES): the data the program starts with.
-- Loaded after schema.sql; stubs/start-db.sh reloads both each time it runs.

-- Systems
INSERT INTO C016 (SWP_CODE, SRTORD, SWP_NAME) VALUES ('CES', 1, 'Cost estimation system');
INSERT INTO C016 (SWP_CODE, SRTORD, SWP_NAME) VALUES ('SYS', 2, 'System administration');

-- Functions of CES: one per form, MENU_ID is the form's name.
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmMDI', 'Cost estimation');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmLogin', 'Log in');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmProjects', 'Projects');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmProjects_1', 'Project details');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmImportProject', 'Import projects from Excel');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmFind', 'Find projects');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmCRV', 'Estimated projects report');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmCostDrivers', 'Cost drivers');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmCostDrivers_1', 'Cost driver details');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmConstValue', 'Constants of the estimation method');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmChangeCondition', 'Change conditions');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmFunction', 'Functions');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmAddFunc', 'Add function');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmEditFunc', 'Edit function');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmUser', 'Users');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmAddUser', 'Add user');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmEditUser', 'Edit user');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmAssignFunc', 'Assign functions to a user');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'CES', 'frmAssignUser', 'Assign users to a function');
INSERT INTO C008 (ACTFLG, SWP_CODE, MENU_ID, MENU_NAME) VALUES ('A', 'SYS', 'frmUser', 'Users');

-- Users: ADMIN may open everything, GUEST nothing, OLDUSER is disabled.
INSERT INTO USERS (ACTFLG, UNAME, FULLNAME, PASSWORD, LOGIN, LOGOUT) VALUES ('A', 'ADMIN', 'Administrator', 'admin', NULL, NULL);
INSERT INTO USERS (ACTFLG, UNAME, FULLNAME, PASSWORD, LOGIN, LOGOUT) VALUES ('A', 'GUEST', 'Guest user', 'guest', NULL, NULL);
INSERT INTO USERS (ACTFLG, UNAME, FULLNAME, PASSWORD, LOGIN, LOGOUT) VALUES ('D', 'OLDUSER', 'Former employee', 'old', NULL, NULL);

-- Rights: ADMIN gets every CES function.
INSERT INTO C009 (ACTFLG, UNAME, SWP_CODE, MENU_ID, PERMITTED, CRT_USER, CRT_WKS, CRT_DATE, NOTE, PGM_VERSION)
    SELECT 'A', 'ADMIN', SWP_CODE, MENU_ID, 'Y', 'ADMIN', 'SETUP', SYSDATE, ' ', '0.0.0.0'
    FROM C008 WHERE SWP_CODE = 'CES';

-- Cost drivers rated 1..5 in PROJECTS; the weights add up to 1.00.
INSERT INTO COST_DRIVERS (ACTFLG, DRIVER_ID, DRIVER_NAME, DESCRIPTION, DRIVER_WEIGHT, DRIVER_RANGE) VALUES ('A', 'ACAP', 'Analyst capability', 'Ability of the analysts to analyse and design', 0.15, 5);
INSERT INTO COST_DRIVERS (ACTFLG, DRIVER_ID, DRIVER_NAME, DESCRIPTION, DRIVER_WEIGHT, DRIVER_RANGE) VALUES ('A', 'PCAP', 'Programmer capability', 'Ability of the programmers as a team', 0.15, 5);
INSERT INTO COST_DRIVERS (ACTFLG, DRIVER_ID, DRIVER_NAME, DESCRIPTION, DRIVER_WEIGHT, DRIVER_RANGE) VALUES ('A', 'AEXP', 'Application experience', 'Experience of the team with this kind of application', 0.10, 5);
INSERT INTO COST_DRIVERS (ACTFLG, DRIVER_ID, DRIVER_NAME, DESCRIPTION, DRIVER_WEIGHT, DRIVER_RANGE) VALUES ('A', 'PEXP', 'Platform experience', 'Experience with the platform: database, operating system, network', 0.10, 5);
INSERT INTO COST_DRIVERS (ACTFLG, DRIVER_ID, DRIVER_NAME, DESCRIPTION, DRIVER_WEIGHT, DRIVER_RANGE) VALUES ('A', 'LTEXP', 'Language and tool experience', 'Experience with the programming language and tools', 0.10, 5);
INSERT INTO COST_DRIVERS (ACTFLG, DRIVER_ID, DRIVER_NAME, DESCRIPTION, DRIVER_WEIGHT, DRIVER_RANGE) VALUES ('A', 'PCON', 'Personnel continuity', 'How few people leave the project during the year', 0.10, 5);
INSERT INTO COST_DRIVERS (ACTFLG, DRIVER_ID, DRIVER_NAME, DESCRIPTION, DRIVER_WEIGHT, DRIVER_RANGE) VALUES ('A', 'TOOL', 'Use of software tools', 'Strength of the development tools in use', 0.10, 5);
INSERT INTO COST_DRIVERS (ACTFLG, DRIVER_ID, DRIVER_NAME, DESCRIPTION, DRIVER_WEIGHT, DRIVER_RANGE) VALUES ('A', 'SOFT_RELY', 'Required software reliability', 'Effect of a software failure on the customer', 0.10, 5);
INSERT INTO COST_DRIVERS (ACTFLG, DRIVER_ID, DRIVER_NAME, DESCRIPTION, DRIVER_WEIGHT, DRIVER_RANGE) VALUES ('A', 'DOCU', 'Documentation', 'Documentation matched to the life-cycle needs', 0.05, 5);
INSERT INTO COST_DRIVERS (ACTFLG, DRIVER_ID, DRIVER_NAME, DESCRIPTION, DRIVER_WEIGHT, DRIVER_RANGE) VALUES ('A', 'PARTNER', 'Partner cooperation', 'How well the customer and partners work with the team', 0.05, 5);

-- Constants of the k-nearest-neighbour method.
INSERT INTO COMMON_CONST (CONST_NAME, CONST_VALUE, CRT_USER, CRT_WKS, CRT_DATE) VALUES ('NO_PROJECT_KNN', 3, 'ADMIN', 'SETUP', SYSDATE);
INSERT INTO COMMON_CONST (CONST_NAME, CONST_VALUE, CRT_USER, CRT_WKS, CRT_DATE) VALUES ('THRESHOLD_SIMILARITY_FEATURE', 70, 'ADMIN', 'SETUP', SYSDATE);
INSERT INTO COMMON_CONST (CONST_NAME, CONST_VALUE, CRT_USER, CRT_WKS, CRT_DATE) VALUES ('THRESHOLD_EUCLIDEAN_DISTANCE', 30, 'ADMIN', 'SETUP', SYSDATE);

-- Past projects. PTYP 0 = new system, 1 = customized system. Ratings 1..5.
INSERT INTO PROJECTS (PROJECT_ID, PROJECT_NAME, PROJECT_DESC, PTYP, STARTDATE, ENDDATE, NDEV,
    AEXP, PEXP, LTEXP, ACAP, PCAP, PCON, TOOL, PARTNER,
    SCRS, SCRM, SCRC, FUNCS, FUNCM, FUNCC, RPTS, RPTM, RPTC, TBLS, FLDS,
    SOFT_RELY, DOCU, WRK_HOUR, AMOUNT, EST_WRK_HOUR, EST_AMOUNT)
VALUES (1, 'Hospital patient records', 'Admission, treatment and discharge records for a city hospital', 0, DATE '2008-02-01', DATE '2008-09-30', 5,
    3, 4, 3, 4, 3, 4, 3, 3,
    12, 8, 4, 20, 10, 5, 6, 4, 2, 25, 310,
    5, 4, 4200, 52500, 4000, 50000);
INSERT INTO PROJECTS (PROJECT_ID, PROJECT_NAME, PROJECT_DESC, PTYP, STARTDATE, ENDDATE, NDEV,
    AEXP, PEXP, LTEXP, ACAP, PCAP, PCON, TOOL, PARTNER,
    SCRS, SCRM, SCRC, FUNCS, FUNCM, FUNCC, RPTS, RPTM, RPTC, TBLS, FLDS,
    SOFT_RELY, DOCU, WRK_HOUR, AMOUNT, EST_WRK_HOUR, EST_AMOUNT)
VALUES (2, 'University course registration', 'Web portal for students to register for courses and see their marks', 0, DATE '2008-10-01', DATE '2009-05-31', 4,
    2, 3, 4, 3, 4, 3, 4, 2,
    15, 6, 2, 18, 8, 3, 5, 3, 1, 18, 220,
    3, 3, 3100, 38750, 0, 0);
INSERT INTO PROJECTS (PROJECT_ID, PROJECT_NAME, PROJECT_DESC, PTYP, STARTDATE, ENDDATE, NDEV,
    AEXP, PEXP, LTEXP, ACAP, PCAP, PCON, TOOL, PARTNER,
    SCRS, SCRM, SCRC, FUNCS, FUNCM, FUNCC, RPTS, RPTM, RPTC, TBLS, FLDS,
    SOFT_RELY, DOCU, WRK_HOUR, AMOUNT, EST_WRK_HOUR, EST_AMOUNT)
VALUES (3, 'ERP inventory module customization', 'Stock, warehouse transfer and reorder changes to a packaged ERP', 1, DATE '2009-03-01', DATE '2009-08-15', 3,
    4, 4, 4, 3, 3, 4, 4, 4,
    6, 5, 3, 10, 7, 4, 8, 5, 3, 12, 160,
    4, 3, 1900, 24700, 2000, 26000);
INSERT INTO PROJECTS (PROJECT_ID, PROJECT_NAME, PROJECT_DESC, PTYP, STARTDATE, ENDDATE, NDEV,
    AEXP, PEXP, LTEXP, ACAP, PCAP, PCON, TOOL, PARTNER,
    SCRS, SCRM, SCRC, FUNCS, FUNCM, FUNCC, RPTS, RPTM, RPTC, TBLS, FLDS,
    SOFT_RELY, DOCU, WRK_HOUR, AMOUNT, EST_WRK_HOUR, EST_AMOUNT)
VALUES (4, 'Bank loan tracking', 'Loan applications, approvals and repayment schedules for bank branches', 0, DATE '2009-09-01', DATE '2010-06-30', 7,
    3, 3, 3, 4, 4, 3, 3, 3,
    20, 12, 6, 30, 15, 8, 10, 6, 4, 40, 520,
    5, 5, 7600, 98800, 0, 0);
INSERT INTO PROJECTS (PROJECT_ID, PROJECT_NAME, PROJECT_DESC, PTYP, STARTDATE, ENDDATE, NDEV,
    AEXP, PEXP, LTEXP, ACAP, PCAP, PCON, TOOL, PARTNER,
    SCRS, SCRM, SCRC, FUNCS, FUNCM, FUNCC, RPTS, RPTM, RPTC, TBLS, FLDS,
    SOFT_RELY, DOCU, WRK_HOUR, AMOUNT, EST_WRK_HOUR, EST_AMOUNT)
VALUES (5, 'Retail point of sale customization', 'Promotions and loyalty card changes to a point of sale package', 1, DATE '2010-04-01', DATE '2010-09-30', 2,
    5, 4, 4, 3, 4, 5, 4, 4,
    4, 3, 1, 8, 4, 2, 3, 2, 1, 8, 95,
    3, 2, 950, 11400, 1000, 12000);
INSERT INTO PROJECTS (PROJECT_ID, PROJECT_NAME, PROJECT_DESC, PTYP, STARTDATE, ENDDATE, NDEV,
    AEXP, PEXP, LTEXP, ACAP, PCAP, PCON, TOOL, PARTNER,
    SCRS, SCRM, SCRC, FUNCS, FUNCM, FUNCC, RPTS, RPTM, RPTC, TBLS, FLDS,
    SOFT_RELY, DOCU, WRK_HOUR, AMOUNT, EST_WRK_HOUR, EST_AMOUNT)
VALUES (6, 'Factory payroll and attendance', 'Time clock import, shifts, overtime and monthly payroll for a factory', 0, DATE '2010-11-01', DATE '2011-07-31', 4,
    3, 3, 3, 3, 3, 3, 3, 3,
    10, 7, 3, 16, 9, 4, 7, 4, 2, 22, 280,
    4, 3, 3600, 45000, 3500, 43750);

COMMIT;
