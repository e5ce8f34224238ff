-- Sample data: hospital H1 (single, with a default outlet), H2 for the central case, module LD,
-- two menu groups with top (TM) and side (MM) menus, and user U1 with rights to them in H1 and H2.
INSERT INTO HOSPITAL_SETTINGS VALUES ('City General Hospital', '12 Park Road', '', 'Riverside', 'Springfield', 0, 300);
INSERT INTO MULTI_HOSPITAL VALUES ('H1', 'City General Hospital', '12 Park Road', NULL, 'Riverside', 'Springfield');
INSERT INTO MULTI_HOSPITAL VALUES ('H2', 'North Wing Hospital', '4 Hill Street', 'Northside', NULL, '');
INSERT INTO OUTLET VALUES ('O1', 'Main Laundry', 'H1', 'Y');
INSERT INTO OUTLET VALUES ('O2', 'Theatre Linen Store', 'H1', 'N');
INSERT INTO OUTLET VALUES ('O3', 'North Laundry', 'H2', 'N');
INSERT INTO OUTLET VALUES ('O4', 'North Ward Store', 'H2', 'N');
INSERT INTO MODULES VALUES ('LD', 'Linen and Laundry');
INSERT INTO MENU_GROUP VALUES (1, 'Transactions');
INSERT INTO MENU_GROUP VALUES (2, 'Reports');
INSERT INTO MENU VALUES (11, 'Linen Issue', 'LinenIssue.aspx', 'LD', 1, 0, 'N', 'TM');
INSERT INTO MENU VALUES (12, 'Linen Receipt and Washing Register of All Wards', 'LinenReceipt.aspx', 'LD', 1, 0, 'N', 'TM');
INSERT INTO MENU VALUES (21, 'Linen Issue', 'LinenIssue.aspx', 'LD', 1, 0, 'Y', 'MM');
INSERT INTO MENU VALUES (22, 'Linen Return', 'LinenReturn.aspx?Mode=R', 'LD', 1, 0, 'N', 'MM');
INSERT INTO MENU VALUES (23, 'Stock Report', 'Report.aspx', 'LD', 2, 7, 'N', 'MM');
INSERT INTO MENU VALUES (24, 'Dashboard in a New Window', 'LaundryHome.aspx?ExtUrl=Y', 'LD', 2, 0, 'N', 'MM');
INSERT INTO USER_MENU_RIGHTS SELECT 'U1', H.MH_CODE, M.MenuId, 'E' FROM MENU M, MULTI_HOSPITAL H;
