-- The pharmacy store's selection process: medicine categories, generics, items, suppliers,
-- manufacturers, quotations and the level at which each quotation line was kept or rejected.

CREATE TABLE med_category (
    medcatcode varchar(20) PRIMARY KEY,
    medcatdesc varchar(100) NOT NULL,
    mcc_alias  varchar(20)
);

CREATE TABLE generic (
    cm_code    varchar(20) PRIMARY KEY,
    cmc_desc   varchar(200) NOT NULL,
    medcatcode varchar(20) NOT NULL REFERENCES med_category
);

CREATE TABLE manufacturer (
    mfc_code varchar(20) PRIMARY KEY,
    mfc_desc varchar(100) NOT NULL
);

CREATE TABLE supplier (
    su_code  varchar(20) PRIMARY KEY,
    suc_name varchar(100) NOT NULL
);

CREATE TABLE tax (
    txc_code varchar(20) PRIMARY KEY,
    txc_desc varchar(100) NOT NULL
);

CREATE TABLE item (
    itc_slno integer PRIMARY KEY,
    itc_desc varchar(200) NOT NULL,
    cm_code  varchar(20) NOT NULL REFERENCES generic,
    mfc_code varchar(20) REFERENCES manufacturer
);

-- A quotation comes from a supplier or from a manufacturer.
CREATE TABLE quotation (
    quc_slno   integer PRIMARY KEY,
    quc_date   date NOT NULL,
    su_code    varchar(20) REFERENCES supplier,
    quc_mfcode varchar(20) REFERENCES manufacturer
);

CREATE TABLE quotation_line (
    quc_slno    integer NOT NULL REFERENCES quotation,
    itc_slno    integer NOT NULL REFERENCES item,
    qun_qty     numeric(18,3) NOT NULL,
    qun_freeqty numeric(18,3) NOT NULL DEFAULT 0,
    qun_rate    numeric(18,4) NOT NULL,
    txc_code    varchar(20) REFERENCES tax,
    qun_taxper  numeric(6,2) NOT NULL DEFAULT 0,
    qun_disper  numeric(6,2) NOT NULL DEFAULT 0,
    PRIMARY KEY (quc_slno, itc_slno)
);

-- What each level did with a quotation line: kept (quc_active Y) or rejected (quc_rejucted Y).
CREATE TABLE selection_level (
    quc_slno        integer NOT NULL,
    itc_slno        integer NOT NULL,
    quc_level       varchar(2) NOT NULL,
    quc_active      char(1) NOT NULL,
    quc_rejucted    char(1) NOT NULL,
    quc_remarks     varchar(40),
    quc_itemseltype char(1) CHECK (quc_itemseltype IN ('P', 'S')),
    quc_user        varchar(20),
    quc_time        timestamp NOT NULL,
    PRIMARY KEY (quc_slno, itc_slno, quc_level),
    FOREIGN KEY (quc_slno, itc_slno) REFERENCES quotation_line
);

-- How many decimals rates show.
CREATE TABLE hospital_settings (
    hon_decimal integer NOT NULL
);

-- How many decimals quantities show, per store.
CREATE TABLE store_params (
    psn_storecounter  varchar(20) PRIMARY KEY,
    psn_grnqtydecimal integer NOT NULL
);

INSERT INTO hospital_settings (hon_decimal) VALUES (2);
INSERT INTO store_params (psn_storecounter, psn_grnqtydecimal) VALUES ('1', 1);
