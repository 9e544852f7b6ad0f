-- The tables the Outside Lab Delivery Marking screen reads and writes (PostgreSQL).

CREATE TABLE hospital (
    ho_code     varchar(10) PRIMARY KEY,
    hon_decimal integer NOT NULL
);

-- Menu rights of a user in a hospital, by module and kind of right.
CREATE TABLE menu_right (
    ho_code    varchar(10) NOT NULL,
    us_code    varchar(20) NOT NULL,
    mnc_module varchar(10) NOT NULL,
    mnc_type   varchar(5)  NOT NULL,
    mnc_screen varchar(100) NOT NULL
);

CREATE TABLE procedure_group (
    pg_code  varchar(10) PRIMARY KEY,
    pgc_desc varchar(100) NOT NULL
);

-- The procedure groups a user may see in a module.
CREATE TABLE user_procedure_group (
    us_code    varchar(20) NOT NULL,
    mnc_module varchar(10) NOT NULL,
    pg_code    varchar(10) NOT NULL REFERENCES procedure_group
);

-- Labs: the hospital's own (lbb_outside false) and outside labs with their scheme.
CREATE TABLE lab (
    lb_code     varchar(10) PRIMARY KEY,
    lbc_desc    varchar(100) NOT NULL,
    lbc_sccode  varchar(10),
    lbb_outside boolean NOT NULL
);

-- A procedure goes to an outside lab when pdc_outlbcode is set.
CREATE TABLE procedure (
    pd_code       varchar(10) PRIMARY KEY,
    pdc_desc      varchar(100) NOT NULL,
    pg_code       varchar(10) REFERENCES procedure_group,
    pdc_outlbcode varchar(10) REFERENCES lab
);

-- The outside labs set for a procedure in a hospital, the default first.
CREATE TABLE procedure_lab (
    ho_code   varchar(10) NOT NULL,
    pd_code   varchar(10) NOT NULL REFERENCES procedure,
    lb_code   varchar(10) NOT NULL REFERENCES lab,
    pln_order integer NOT NULL
);

CREATE TABLE scheme_rate (
    sc_code    varchar(10) NOT NULL,
    ho_code    varchar(10) NOT NULL,
    pd_code    varchar(10) NOT NULL REFERENCES procedure,
    scn_oprate numeric(12, 2) NOT NULL
);

CREATE TABLE patient (
    pt_no      varchar(20) PRIMARY KEY,
    ptc_ptname varchar(100) NOT NULL,
    ptd_dob    date NOT NULL
);

CREATE TABLE bill (
    bm_no        varchar(20) PRIMARY KEY,
    bmd_date     timestamp NOT NULL,
    pt_no        varchar(20) NOT NULL REFERENCES patient,
    bmc_ipop     char(1) NOT NULL,
    rc_code      varchar(10),
    bmc_category varchar(30) NOT NULL
);

-- A billed test, done by lab lb_code of the hospital.
CREATE TABLE bill_test (
    bmc_slno      varchar(20) PRIMARY KEY,
    bm_no         varchar(20) NOT NULL REFERENCES bill,
    pd_code       varchar(10) NOT NULL REFERENCES procedure,
    tsc_pdcodesub varchar(10) REFERENCES procedure,
    lb_code       varchar(10) NOT NULL REFERENCES lab,
    bmc_cacr      varchar(5),
    bmn_netamt    numeric(12, 2) NOT NULL
);

-- A test delivered to an outside lab, in a numbered batch.
CREATE SEQUENCE outlab_batch_seq;

CREATE TABLE outlab_delivery (
    bmc_slno       varchar(20) PRIMARY KEY REFERENCES bill_test,
    od_batchno     integer NOT NULL,
    odd_date       timestamp NOT NULL,
    lb_code        varchar(10) NOT NULL REFERENCES lab,
    pd_code        varchar(10) NOT NULL REFERENCES procedure,
    tsc_pdcodesub  varchar(10),
    odn_schemerate numeric(12, 2)
);
