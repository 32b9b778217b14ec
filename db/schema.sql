-- The patient search's tables, with the rows the page needs to open. Safe to load again.
CREATE TABLE IF NOT EXISTS salutation (sa_code varchar(10) PRIMARY KEY, sa_alias varchar(20) NOT NULL);
CREATE TABLE IF NOT EXISTS organisation (or_code varchar(10) PRIMARY KEY, or_name varchar(100) NOT NULL);
CREATE TABLE IF NOT EXISTS region (rg_code varchar(10) PRIMARY KEY, rgc_desc varchar(100) NOT NULL);
CREATE TABLE IF NOT EXISTS religion (rl_code varchar(10) PRIMARY KEY, rl_desc varchar(100) NOT NULL);
CREATE TABLE IF NOT EXISTS occupation (oc_code varchar(10) PRIMARY KEY, oc_name varchar(100) NOT NULL);
CREATE TABLE IF NOT EXISTS hospital (mh_code varchar(10) PRIMARY KEY, mhc_desc varchar(100) NOT NULL);
CREATE TABLE IF NOT EXISTS doctor (do_code varchar(10) PRIMARY KEY, doc_name varchar(100) NOT NULL);

CREATE TABLE IF NOT EXISTS patient (
    pt_no varchar(10) PRIMARY KEY,
    sa_code varchar(10) REFERENCES salutation,
    ptc_ptname varchar(100) NOT NULL,
    ptd_date date NOT NULL DEFAULT current_date,
    ptc_sex char(1),
    ptd_dob date,
    ptc_loadd1 varchar(100) NOT NULL DEFAULT '',
    ptc_loadd2 varchar(100) NOT NULL DEFAULT '',
    ptc_loadd3 varchar(100) NOT NULL DEFAULT '',
    ptc_loadd4 varchar(100) NOT NULL DEFAULT '',
    ptc_pradd1 varchar(100) NOT NULL DEFAULT '',
    ptc_pradd2 varchar(100) NOT NULL DEFAULT '',
    ptc_pradd3 varchar(100) NOT NULL DEFAULT '',
    ptc_pradd4 varchar(100) NOT NULL DEFAULT '',
    ptc_lophone varchar(20),
    ptc_mobile varchar(25),
    ptc_email varchar(100),
    ptc_nationality varchar(40),
    ptc_civilcardno varchar(18),
    ptc_empid varchar(10),
    or_code varchar(10) REFERENCES organisation,
    rg_code varchar(10) REFERENCES region,
    rl_code varchar(10) REFERENCES religion,
    oc_code varchar(10) REFERENCES occupation,
    ptc_relation varchar(40),
    ptc_guardian varchar(100),
    ptc_bloodgroup varchar(5),
    ptc_photo varchar(100) NOT NULL DEFAULT '',
    ptc_ptflag char(1) NOT NULL DEFAULT 'N',
    ptc_mhcode varchar(10) REFERENCES hospital
);

CREATE TABLE IF NOT EXISTS visit (
    vsc_slno serial PRIMARY KEY,
    pt_no varchar(10) NOT NULL REFERENCES patient,
    do_code varchar(10) REFERENCES doctor,
    rpc_slno integer,
    vsd_date timestamp NOT NULL DEFAULT now()
);

CREATE TABLE IF NOT EXISTS hospital_settings (web_image_path varchar(200) NOT NULL);
CREATE TABLE IF NOT EXISTS frontdesk_settings (opc_newregtype char(1) NOT NULL, showkioskreg char(1) NOT NULL);
CREATE TABLE IF NOT EXISTS user_menu_rights (
    mh_code varchar(10) NOT NULL,
    user_code varchar(20) NOT NULL,
    module varchar(10) NOT NULL,
    cmenu_uniqueid varchar(50) NOT NULL,
    PRIMARY KEY (mh_code, user_code, module, cmenu_uniqueid)
);

INSERT INTO salutation VALUES ('1', 'Mr.'), ('2', 'Mrs.'), ('3', 'Ms.'), ('4', 'Dr.'), ('5', 'Baby') ON CONFLICT DO NOTHING;
INSERT INTO organisation VALUES ('GEN', 'General') ON CONFLICT DO NOTHING;
INSERT INTO region VALUES ('NORTH', 'North'), ('SOUTH', 'South') ON CONFLICT DO NOTHING;
INSERT INTO religion VALUES ('NS', 'Not stated') ON CONFLICT DO NOTHING;
INSERT INTO occupation VALUES ('NS', 'Not stated') ON CONFLICT DO NOTHING;
INSERT INTO hospital VALUES ('01', 'Main Hospital') ON CONFLICT DO NOTHING;
INSERT INTO hospital_settings SELECT '..' WHERE NOT EXISTS (SELECT 1 FROM hospital_settings);
INSERT INTO frontdesk_settings SELECT 'N', 'N' WHERE NOT EXISTS (SELECT 1 FROM frontdesk_settings);
