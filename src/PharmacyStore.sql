-- Schema of the pharmacy store's purchases, as the Supplier Bill Wise Invoice page reads them.
CREATE TABLE hospital (
    ho_code     varchar(20) PRIMARY KEY,
    hon_decimal integer NOT NULL
);

CREATE TABLE supplier (
    su_code  varchar(20) PRIMARY KEY,
    suc_name varchar(100) NOT NULL
);

CREATE TABLE tax (
    tx_code  varchar(20) PRIMARY KEY,
    txc_desc varchar(100) NOT NULL
);

CREATE TABLE item (
    it_code  varchar(20) PRIMARY KEY,
    itc_desc varchar(200) NOT NULL,
    itc_uom  varchar(20) NOT NULL
);

CREATE TABLE item_batch (
    it_code         varchar(20) NOT NULL REFERENCES item,
    itc_batchno     varchar(30) NOT NULL,
    itd_expdate     date NOT NULL,
    itn_mrp         numeric(18, 4) NOT NULL,
    itn_originalmrp numeric(18, 4) NOT NULL,
    PRIMARY KEY (it_code, itc_batchno)
);

CREATE TABLE purchase (
    puc_slno         varchar(20) PRIMARY KEY,
    pu_no            varchar(20) NOT NULL,
    pud_date         date NOT NULL,
    su_code          varchar(20) NOT NULL REFERENCES supplier,
    puc_billno       varchar(30) NOT NULL,
    pud_billdate     date NOT NULL,
    pun_amount       numeric(18, 4) NOT NULL,
    puc_storecounter varchar(20) NOT NULL
);
CREATE INDEX purchase_billno ON purchase (puc_billno, puc_storecounter);

-- One row a batch of a purchase line; a line is (puc_slno, pdc_type, pdc_docno, it_code, pdc_doctype).
CREATE TABLE purchase_detail (
    puc_slno    varchar(20) NOT NULL REFERENCES purchase,
    pdc_type    varchar(10) NOT NULL,
    pdc_docno   varchar(20) NOT NULL,
    it_code     varchar(20) NOT NULL REFERENCES item,
    pdc_doctype varchar(10) NOT NULL,
    pdd_docdt   date,
    tx_code     varchar(20) NOT NULL REFERENCES tax,
    itc_batchno varchar(30) NOT NULL,
    pdn_qty     numeric(18, 4) NOT NULL,
    pdn_free    numeric(18, 4) NOT NULL,
    pdn_rate    numeric(18, 4) NOT NULL,
    pdn_taxamt  numeric(18, 4) NOT NULL,
    pdn_disamt  numeric(18, 4) NOT NULL,
    pdn_value   numeric(18, 4) NOT NULL,
    pdn_barcode varchar(50) NOT NULL,
    PRIMARY KEY (puc_slno, pdc_type, pdc_docno, it_code, pdc_doctype, itc_batchno),
    FOREIGN KEY (it_code, itc_batchno) REFERENCES item_batch
);
