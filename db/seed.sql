-- Sample data: one hospital (not central) with its group-hospital row, three doctors, the MRD module and its
-- menus, two MRD outlets and three users: SUPERVISOR (password super123, every right), CLERK (clerk123, some
-- menus and the right MRDVF) and NOMENU (nomenu123, no menus and no outlets).
INSERT INTO hospital VALUES ('H01', 'City General Hospital', '12 Park Road', '', 'Ernakulam', 'Kerala 682011', false, 10);
INSERT INTO multi_hospital VALUES ('H01', 'City Hospitals Group', 'Group Office', NULL, 'MG Road', 'Kochi');

INSERT INTO doctor VALUES ('D01', 'H01', 'ANIL KUMAR'), ('D02', 'H01', 'BEENA THOMAS'), ('D03', 'H01', 'CHARLES JOSEPH');

INSERT INTO module VALUES ('MD', 'Medical Records');

INSERT INTO menu (menu_id, module, menu_type, menu_position, menu_group_id, menu_group, menu_name, menu_url, report_code, wmc_toolbutton, cmenu_uniqueid, menu_order) VALUES
    (101, 'MD', 'R', '',   1, 'Registers',  'Admission Register', '../MRD/Report.html?Ou=@Ou_Code&User=@usercode', 11, 'Y', '', 1),
    (102, 'MD', 'R', 'MM', 1, 'Registers',  'Discharge Register', '../MRD/Report.html?Form=DynReportForm&Ho=@HoCode', 12, 'N', '', 2),
    (103, 'MD', 'R', 'MM', 1, 'Registers',  'Death Register', '../MRD/Report.html', 0, 'N', '', 3),
    (201, 'MD', 'R', 'MM', 2, 'Statistics', 'Bed Census', '../MRD/Report.html?Doc=@DoCode&Name=@username', 21, 'N', '', 1),
    (202, 'MD', 'R', 'MM', 2, 'Statistics', 'Health Portal', '../MRD/Report.html?ExtUrl=Y', 0, 'N', '', 2),
    (901, 'MD', 'S', 'TM', 9, 'Top', 'Dashboard', '', 0, 'N', 'DB', 1),
    (902, 'MD', 'S', 'TM', 9, 'Top', 'Chart out', '', 0, 'N', 'CO', 2),
    (903, 'MD', 'S', 'TM', 9, 'Top', 'Chart in', '', 0, 'N', 'CI', 3),
    (904, 'MD', 'S', 'TM', 9, 'Top', 'Multiple chart in', '', 0, 'N', 'CL', 4),
    (905, 'MD', 'S', 'TM', 9, 'Top', 'Diagnosis marking', '', 0, 'N', 'ICD', 5),
    (906, 'MD', 'S', 'TM', 9, 'Top', 'In-Patients', '', 0, 'N', 'AL', 6);

INSERT INTO outlet VALUES ('MR1', 'Main Records Room', 'M', 'MD'), ('MR2', 'OP Records Desk', 'M', 'MD'), ('PH1', 'Pharmacy', 'P', 'MD');

INSERT INTO user_profile VALUES
    ('SUP', 'H01', 'SUPERVISOR', crypt('super123', gen_salt('bf')), 'System Supervisor', 'Administrator', 'D01', 'MR1'),
    ('CLK', 'H01', 'CLERK', crypt('clerk123', gen_salt('bf')), 'Mary John', 'Records Clerk', 'D02', 'MR1'),
    ('NOM', 'H01', 'NOMENU', crypt('nomenu123', gen_salt('bf')), '', 'Trainee', '', '');

INSERT INTO user_menu SELECT 'H01', 'SUP', menu_id FROM menu;
INSERT INTO user_menu VALUES ('H01', 'CLK', 101), ('H01', 'CLK', 201), ('H01', 'CLK', 901), ('H01', 'CLK', 902);

INSERT INTO user_right VALUES ('H01', 'SUP', 'MD', 'MRDVF'), ('H01', 'CLK', 'MD', 'MRDVF');

INSERT INTO user_outlet VALUES ('SUP', 'MR1'), ('SUP', 'MR2'), ('CLK', 'MR1');
