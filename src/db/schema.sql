-- Indent Preparation: the tables that the screen reads and writes (PostgreSQL).
DROP SCHEMA IF EXISTS public CASCADE;
CREATE SCHEMA public;

CREATE TABLE hospital (
    ho_code              varchar(10) PRIMARY KEY,
    hoc_name             varchar(60) NOT NULL,
    hon_decimal          int NOT NULL DEFAULT 2,   -- decimals of quantities
    hon_inventorydecimal int NOT NULL DEFAULT 2    -- decimals of rates
);

CREATE TABLE finyear (
    fy_code  varchar(10) PRIMARY KEY,
    fyd_from date NOT NULL,
    fyd_to   date NOT NULL
);

CREATE TABLE pharmacystore (
    st_code                  varchar(10) PRIMARY KEY,
    stc_name                 varchar(60) NOT NULL,
    ho_code                  varchar(10) NOT NULL REFERENCES hospital,
    psn_purissdays           int NOT NULL DEFAULT 90,        -- days of the purchased/issued popup
    psc_quotbasedonofferitem char(1) NOT NULL DEFAULT 'N'    -- suppliers come from quotations
);

CREATE TABLE users (
    us_code  varchar(10) PRIMARY KEY,
    usc_name varchar(60) NOT NULL
);

CREATE TABLE medicinetype (
    mt_code  varchar(10) PRIMARY KEY,
    mtc_desc varchar(60) NOT NULL
);

CREATE TABLE medcategory (
    medcatcode varchar(10) PRIMARY KEY,
    medcatdesc varchar(60) NOT NULL
);

CREATE TABLE outlet (
    ou_code  varchar(10) PRIMARY KEY,
    ouc_desc varchar(60) NOT NULL,
    st_code  varchar(10) NOT NULL REFERENCES pharmacystore
);

CREATE TABLE supplier (
    su_code  varchar(10) PRIMARY KEY,
    suc_name varchar(80) NOT NULL
);

CREATE TABLE item (
    it_code      varchar(15) PRIMARY KEY,
    itc_name     varchar(100) NOT NULL,
    itc_unit     varchar(15) NOT NULL,
    su_code      varchar(10) REFERENCES supplier,       -- usual supplier
    mt_code      varchar(10) REFERENCES medicinetype,
    medcatcode   varchar(10) REFERENCES medcategory,
    itc_abcclass char(1)
);

-- stock on hand and re-order level of an item in a store, and in an outlet
CREATE TABLE storestock (
    st_code    varchar(10) NOT NULL REFERENCES pharmacystore,
    it_code    varchar(15) NOT NULL REFERENCES item,
    itn_qoh    numeric(12,2) NOT NULL DEFAULT 0,
    itn_rolqty numeric(12,2) NOT NULL DEFAULT 0,
    PRIMARY KEY (st_code, it_code)
);

CREATE TABLE outletstock (
    ou_code    varchar(10) NOT NULL REFERENCES outlet,
    it_code    varchar(15) NOT NULL REFERENCES item,
    itn_qoh    numeric(12,2) NOT NULL DEFAULT 0,
    itn_rolqty numeric(12,2) NOT NULL DEFAULT 0,
    PRIMARY KEY (ou_code, it_code)
);

CREATE TABLE purchaseorder (
    po_no       varchar(20) NOT NULL,
    pod_date    date NOT NULL,
    st_code     varchar(10) NOT NULL REFERENCES pharmacystore,
    it_code     varchar(15) NOT NULL REFERENCES item,
    su_code     varchar(10) REFERENCES supplier,
    pon_qty     numeric(12,2) NOT NULL,
    pon_recdqty numeric(12,2) NOT NULL DEFAULT 0,
    poc_closed  char(1) NOT NULL DEFAULT 'N',
    PRIMARY KEY (po_no, it_code)
);

-- quantity still to come on the open purchase orders of a store
CREATE VIEW pendingpo AS
    SELECT st_code, it_code, SUM(pon_qty - pon_recdqty) AS poqty
    FROM purchaseorder WHERE poc_closed = 'N' GROUP BY st_code, it_code;

CREATE TABLE purchasereceipt (
    pr_no        varchar(20) NOT NULL,
    prc_billno   varchar(20),
    prd_date     date NOT NULL,
    st_code      varchar(10) NOT NULL REFERENCES pharmacystore,
    su_code      varchar(10) REFERENCES supplier,
    it_code      varchar(15) NOT NULL REFERENCES item,
    itc_batchno  varchar(20),
    prn_rate     numeric(12,2) NOT NULL,
    prn_qty      numeric(12,2) NOT NULL,
    prc_purtype  varchar(10),
    prn_free     numeric(12,2) NOT NULL DEFAULT 0,
    prc_freetype varchar(10),
    PRIMARY KEY (pr_no, it_code)
);

CREATE TABLE issue (
    is_no    varchar(20) NOT NULL,
    isd_date date NOT NULL,
    st_code  varchar(10) NOT NULL REFERENCES pharmacystore,
    ou_code  varchar(10) REFERENCES outlet,
    it_code  varchar(15) NOT NULL REFERENCES item,
    isn_qty  numeric(12,2) NOT NULL,
    PRIMARY KEY (is_no, it_code)
);

-- requisitions to a store: from one of its outlets, or (ou_code NULL) from a ward or department
CREATE TABLE storereq (
    src_slno    varchar(20) PRIMARY KEY,
    sr_no       varchar(20) NOT NULL,
    srd_date    date NOT NULL,
    st_code     varchar(10) NOT NULL REFERENCES pharmacystore,
    ou_code     varchar(10) REFERENCES outlet,
    src_request varchar(60)
);

CREATE TABLE storereqdetail (
    srn_slno   serial PRIMARY KEY,
    src_slno   varchar(20) NOT NULL REFERENCES storereq,
    it_code    varchar(15) NOT NULL REFERENCES item,
    srn_qty    numeric(12,2) NOT NULL,
    src_status char(1) NOT NULL DEFAULT 'S'   -- S: pending, I: taken into an indent
);

-- last numbers given: IND/<store> for indent numbers, INC/<hospital> for indent serials
CREATE TABLE series (
    se_name  varchar(30) PRIMARY KEY,
    sen_last int NOT NULL
);

CREATE TABLE indentmast (
    inc_slno       varchar(20) PRIMARY KEY,
    in_no          varchar(30) NOT NULL,
    ind_date       date NOT NULL,
    st_code        varchar(10) NOT NULL REFERENCES pharmacystore,
    ou_code        varchar(10) REFERENCES outlet,
    inc_type       char(1) NOT NULL,
    inc_remark     varchar(40),
    us_code        varchar(10) REFERENCES users,
    ind_finyear    varchar(10),
    inc_mhcode     varchar(10),
    inc_mark       char(1) NOT NULL DEFAULT 'N',  -- Y: authorised
    inc_cancel     char(1) NOT NULL DEFAULT 'N',  -- Y: cancelled
    inc_cancelby   varchar(10),
    ind_canceldate timestamp
);

CREATE TABLE indentdetail (
    itn_slno   serial PRIMARY KEY,
    inc_slno   varchar(20) NOT NULL REFERENCES indentmast,
    it_code    varchar(15) NOT NULL REFERENCES item,
    inn_qty    numeric(12,2) NOT NULL,
    inn_ordqty numeric(12,2) NOT NULL,
    ind_date   date,
    su_code    varchar(10) REFERENCES supplier,
    srn_slno   int REFERENCES storereqdetail,      -- the requisition line it came from
    qu_no      varchar(20)                          -- the quotation it is linked with
);
