-- The tables and columns that the MRD page's BLLs read (src/Domain).
CREATE EXTENSION IF NOT EXISTS pgcrypto;

CREATE TABLE hospital (
    ho_code varchar(10) PRIMARY KEY,
    hospital_name varchar(100) NOT NULL,
    address1 varchar(100) NOT NULL DEFAULT '',
    address2 varchar(100) NOT NULL DEFAULT '',
    address3 varchar(100) NOT NULL DEFAULT '',
    address4 varchar(100) NOT NULL DEFAULT '',
    central_hospital boolean NOT NULL DEFAULT false,
    login_validity_interval integer NOT NULL DEFAULT 20   -- minutes
);

-- The group hospital's row, read when the hospital is central.
CREATE TABLE multi_hospital (
    mh_code varchar(10) PRIMARY KEY,
    multihospitalname varchar(100) NOT NULL,
    multiaddress1 varchar(100),
    multiaddress2 varchar(100),
    multiaddress3 varchar(100),
    multiaddress4 varchar(100)
);

CREATE TABLE doctor (
    do_code varchar(10) PRIMARY KEY,
    ho_code varchar(10) NOT NULL REFERENCES hospital,
    doc_name varchar(100) NOT NULL
);

CREATE TABLE module (
    modl_code varchar(5) PRIMARY KEY,
    modl_name varchar(50)
);

-- menu_type R: report menu, S: specific (top) menu; menu_position MM: main (left) menu, TM: top menu.
CREATE TABLE menu (
    menu_id integer PRIMARY KEY,
    module varchar(5) NOT NULL REFERENCES module,
    menu_type char(1) NOT NULL,
    menu_position varchar(5) NOT NULL DEFAULT '',
    menu_group_id integer NOT NULL,
    menu_group varchar(50) NOT NULL,
    menu_name varchar(100) NOT NULL,
    menu_url varchar(300) NOT NULL DEFAULT '',
    report_code integer NOT NULL DEFAULT 0,
    wmc_toolbutton char(1) NOT NULL DEFAULT 'N',
    cmenu_uniqueid varchar(10) NOT NULL DEFAULT '',
    menu_order integer NOT NULL DEFAULT 0
);

-- password holds crypt() of the password.
CREATE TABLE user_profile (
    user_code varchar(10) PRIMARY KEY,
    ho_code varchar(10) NOT NULL REFERENCES hospital,
    user_name varchar(30) NOT NULL UNIQUE,
    password text NOT NULL,
    real_name varchar(100) NOT NULL DEFAULT '',
    designation varchar(50) NOT NULL DEFAULT '',
    do_code varchar(10) NOT NULL DEFAULT '',
    outlet_code varchar(10) NOT NULL DEFAULT ''
);

CREATE TABLE user_menu (
    ho_code varchar(10) NOT NULL,
    user_code varchar(10) NOT NULL REFERENCES user_profile,
    menu_id integer NOT NULL REFERENCES menu,
    PRIMARY KEY (ho_code, user_code, menu_id)
);

CREATE TABLE user_right (
    ho_code varchar(10) NOT NULL,
    user_code varchar(10) NOT NULL REFERENCES user_profile,
    module varchar(5) NOT NULL,
    right_code varchar(10) NOT NULL,
    PRIMARY KEY (ho_code, user_code, module, right_code)
);

-- ou_type M: an MRD outlet.
CREATE TABLE outlet (
    ou_code varchar(10) PRIMARY KEY,
    ouc_desc varchar(100) NOT NULL,
    ou_type char(1) NOT NULL,
    module varchar(5) NOT NULL
);

CREATE TABLE user_outlet (
    user_code varchar(10) NOT NULL REFERENCES user_profile,
    ou_code varchar(10) NOT NULL REFERENCES outlet,
    PRIMARY KEY (user_code, ou_code)
);
