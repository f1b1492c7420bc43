-- The tables the GRN list reads, and the one hospital settings row it needs.
CREATE TABLE hospital_settings (
    hon_decimal  integer     NOT NULL,  -- inventory decimals
    hoc_ptprefix varchar(10) NOT NULL,  -- patient number prefix
    hon_ptwidth  integer     NOT NULL   -- digits in a full patient number
);
INSERT INTO hospital_settings VALUES (2, 'PT', 6);

CREATE TABLE store_counter (
    usc_code varchar(20) PRIMARY KEY,
    usc_name varchar(100) NOT NULL
);

CREATE TABLE supplier (
    suc_code varchar(20) PRIMARY KEY,
    suc_name varchar(100) NOT NULL
);

CREATE TABLE grn (
    puc_slno         serial PRIMARY KEY,
    pu_no            varchar(20)   NOT NULL,
    usc_code         varchar(20)   NOT NULL REFERENCES store_counter,
    suc_code         varchar(20)   NOT NULL REFERENCES supplier,
    pud_date         date          NOT NULL,
    puc_pono         varchar(20)   NOT NULL DEFAULT '',
    puc_type         char(1)       NOT NULL DEFAULT 'C',  -- R credit, else cash
    puc_billno       varchar(50),
    pud_billdate     date,
    pun_amount       numeric(18,4) NOT NULL DEFAULT 0,
    pun_tax          numeric(18,4) NOT NULL DEFAULT 0,
    pun_othramt      numeric(18,4) NOT NULL DEFAULT 0,
    pun_cess         numeric(18,4) NOT NULL DEFAULT 0,
    pun_cashdiscount numeric(18,4) NOT NULL DEFAULT 0,
    puc_cancel       char(1)       NOT NULL DEFAULT 'N',
    puc_approved     char(1)       NOT NULL DEFAULT 'N',
    puc_faposted     char(1)       NOT NULL DEFAULT 'N'
);

CREATE TABLE grn_item (
    puc_slno integer     NOT NULL REFERENCES grn,
    itc_code varchar(20) NOT NULL
);

CREATE TABLE temp_grn (
    grc_slno    serial PRIMARY KEY,
    gr_no       varchar(20)   NOT NULL,
    usc_code    varchar(20)   NOT NULL REFERENCES store_counter,
    suc_code    varchar(20)   NOT NULL REFERENCES supplier,
    grd_date    date          NOT NULL,
    grc_pono    varchar(20)   NOT NULL DEFAULT '',
    grd_deldate date,
    grc_delno   varchar(50),
    grn_amount  numeric(18,4) NOT NULL DEFAULT 0,
    grc_cancel  char(1)       NOT NULL DEFAULT 'N',
    grc_closed  char(1)       NOT NULL DEFAULT 'N'
);

CREATE TABLE temp_grn_item (
    grc_slno integer     NOT NULL REFERENCES temp_grn,
    itc_code varchar(20) NOT NULL
);

-- Menu entries of a module (ALLOW_EDIT_GRN, ALLOW_PRINT_GRN, GRN, TGRN, ...).
CREATE TABLE menu (
    cmenu_uniqueid  varchar(50) PRIMARY KEY,
    module_code     varchar(10) NOT NULL,
    menu_type       varchar(10) NOT NULL,
    parent_uniqueid varchar(50) NOT NULL DEFAULT ''
);

-- The entries a user holds in an HO, and whether with the Add right.
CREATE TABLE user_menu (
    hocode         varchar(20) NOT NULL,
    usercode       varchar(20) NOT NULL,
    cmenu_uniqueid varchar(50) NOT NULL REFERENCES menu,
    add_right      char(1)     NOT NULL DEFAULT 'N',
    PRIMARY KEY (hocode, usercode, cmenu_uniqueid)
);

INSERT INTO menu (cmenu_uniqueid, module_code, menu_type) VALUES
    ('GRN', 'PS', 'S'), ('TGRN', 'PS', 'S'), ('ALLOW_EDIT_GRN', 'PS', 'S'), ('ALLOW_PRINT_GRN', 'PS', 'S');
