-- Tables of the pharmacy store that the quotation page reads and writes.
CREATE TABLE ps_hospital (
    ho_code varchar(10) PRIMARY KEY,
    hoc_name varchar(100) NOT NULL,
    hon_decimal integer NOT NULL DEFAULT 2,
    hon_inventorydecimal integer NOT NULL DEFAULT 2
);

CREATE TABLE ps_store (
    st_code varchar(10) PRIMARY KEY,
    ho_code varchar(10) NOT NULL REFERENCES ps_hospital,
    stc_name varchar(100) NOT NULL,
    psn_grnqtydecimal integer NOT NULL DEFAULT 0,
    psn_purchtaxmrpwise char(1) NOT NULL DEFAULT 'N',
    psc_supp_item char(1) NOT NULL DEFAULT 'N',
    stn_nextquono integer NOT NULL DEFAULT 1
);

CREATE TABLE ps_user (
    us_code varchar(10) PRIMARY KEY,
    ho_code varchar(10) NOT NULL REFERENCES ps_hospital,
    usc_name varchar(100) NOT NULL
);

CREATE TABLE ps_userrights (
    ho_code varchar(10) NOT NULL REFERENCES ps_hospital,
    us_code varchar(10) NOT NULL REFERENCES ps_user,
    cmenu_module varchar(10) NOT NULL,
    cmenu_type char(1) NOT NULL,
    cmenu_uniqueid varchar(50) NOT NULL,
    PRIMARY KEY (ho_code, us_code, cmenu_module, cmenu_type, cmenu_uniqueid)
);

CREATE TABLE ps_supplier (
    su_code varchar(10) PRIMARY KEY,
    suc_name varchar(100) NOT NULL,
    suc_terms text
);

CREATE TABLE ps_manufacturer (
    mf_code varchar(10) PRIMARY KEY,
    mfc_desc varchar(100) NOT NULL
);

CREATE TABLE ps_category (
    mc_code varchar(10) PRIMARY KEY,
    mcc_alias varchar(50) NOT NULL,
    mcc_stockable char(1) NOT NULL DEFAULT 'Y',
    mcc_batchrqd char(1) NOT NULL DEFAULT 'Y'
);

CREATE TABLE ps_unit (
    un_code varchar(10) PRIMARY KEY,
    unc_alias varchar(20) NOT NULL
);

CREATE TABLE ps_item (
    it_code varchar(20) PRIMARY KEY,
    itc_desc varchar(150) NOT NULL,
    itc_alias varchar(50) NOT NULL,
    mc_code varchar(10) NOT NULL REFERENCES ps_category,
    mf_code varchar(10) NOT NULL REFERENCES ps_manufacturer,
    un_code varchar(10) NOT NULL REFERENCES ps_unit,
    itc_purtype char(1) NOT NULL DEFAULT 'N',
    itc_fretype char(1) NOT NULL DEFAULT 'N',
    itc_mrptype char(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE ps_itemstock (
    st_code varchar(10) NOT NULL REFERENCES ps_store,
    it_code varchar(20) NOT NULL REFERENCES ps_item,
    itn_qoh numeric(14,3) NOT NULL DEFAULT 0,
    itn_lprate numeric(14,4) NOT NULL DEFAULT 0,
    itn_originalmrp numeric(14,4) NOT NULL DEFAULT 0,
    itn_mrp numeric(14,4) NOT NULL DEFAULT 0,
    PRIMARY KEY (st_code, it_code)
);

CREATE TABLE ps_supplieritem (
    su_code varchar(10) NOT NULL REFERENCES ps_supplier,
    it_code varchar(20) NOT NULL REFERENCES ps_item,
    PRIMARY KEY (su_code, it_code)
);

CREATE TABLE ps_tax (
    tx_code varchar(10) PRIMARY KEY,
    txc_desc varchar(100) NOT NULL,
    txn_purper numeric(6,2) NOT NULL DEFAULT 0,
    txn_mrpper numeric(6,2) NOT NULL DEFAULT 0,
    txc_freeqtytax char(1) NOT NULL DEFAULT 'N',
    txn_salper numeric(6,2) NOT NULL DEFAULT 0
);

CREATE SEQUENCE ps_quotation_slno;

CREATE TABLE ps_quotation (
    qu_slno varchar(20) PRIMARY KEY,
    qu_no varchar(20) NOT NULL,
    st_code varchar(10) NOT NULL REFERENCES ps_store,
    ho_code varchar(10) NOT NULL REFERENCES ps_hospital,
    su_code varchar(10) NOT NULL REFERENCES ps_supplier,
    qud_date date NOT NULL,
    qud_expiry date NOT NULL,
    quc_type char(1) NOT NULL,
    quc_desc varchar(100),
    qun_total numeric(14,4) NOT NULL DEFAULT 0,
    quc_user varchar(10) NOT NULL,
    quc_editreason varchar(500),
    quc_edituser varchar(10),
    qud_edited timestamp,
    quc_cancel char(1) NOT NULL DEFAULT 'N',
    quc_cancelreason varchar(500),
    quc_canceluser varchar(10),
    qud_cancelled timestamp
);

CREATE TABLE ps_quotationdetl (
    qu_slno varchar(20) NOT NULL REFERENCES ps_quotation,
    qud_lineno serial,
    it_code varchar(20) NOT NULL REFERENCES ps_item,
    quc_qtytype char(1),
    qun_qty numeric(14,3) NOT NULL,
    quc_freetype char(1),
    qun_freeqty numeric(14,3) NOT NULL DEFAULT 0,
    qun_rate numeric(14,4) NOT NULL,
    qun_mrp numeric(14,4) NOT NULL DEFAULT 0,
    tx_code varchar(10) REFERENCES ps_tax,
    quc_taxonmrp char(1),
    qun_taxamt numeric(14,4) NOT NULL DEFAULT 0,
    qun_disper numeric(6,2) NOT NULL DEFAULT 0,
    qun_disamt numeric(14,4) NOT NULL DEFAULT 0,
    qun_netamt numeric(14,4) NOT NULL DEFAULT 0,
    PRIMARY KEY (qu_slno, it_code)
);
