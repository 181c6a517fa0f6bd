-- Tables of the Medicine Acceptance screen; safe to apply again.
CREATE TABLE IF NOT EXISTS hospital (
    ho_code       varchar(20) PRIMARY KEY,
    decimal_round integer NOT NULL
);

CREATE TABLE IF NOT EXISTS bill (
    bmc_slno   serial PRIMARY KEY,
    bm_no      varchar(30) NOT NULL,
    bmd_date   timestamp NOT NULL,
    store_name varchar(100) NOT NULL,
    pt_no      varchar(30) NOT NULL,
    hoc_ptname varchar(100) NOT NULL
);

CREATE TABLE IF NOT EXISTS bill_medicine (
    bmm_slno    serial PRIMARY KEY,
    bmc_slno    integer NOT NULL REFERENCES bill,
    itc_desc    varchar(200) NOT NULL,
    mcc_alias   varchar(100) NOT NULL,
    itc_batchno varchar(50) NOT NULL,
    itd_expdate date NOT NULL,
    bdn_qty     numeric(12, 2) NOT NULL,
    itn_mrp     numeric(14, 4) NOT NULL
);

CREATE TABLE IF NOT EXISTS delivery (
    dr_slno     serial PRIMARY KEY,
    bmc_slno    integer NOT NULL REFERENCES bill,
    outlet_code varchar(20) NOT NULL,
    drd_date    timestamp NOT NULL,
    accepted_by varchar(20),
    accepted_at timestamp
);
