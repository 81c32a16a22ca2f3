-- Tables of the drug schedule approval page (PostgreSQL).
CREATE TABLE patient (
    pt_no varchar(20) PRIMARY KEY,
    pt_name varchar(100) NOT NULL,
    birth_date date NOT NULL
);

CREATE TABLE admission (
    ip_no varchar(20) PRIMARY KEY,
    pt_no varchar(20) NOT NULL REFERENCES patient,
    do_code varchar(20) NOT NULL,
    nurse_station varchar(50) NOT NULL
);

-- The frequency master: hours between doses, and one row a dose slot.
CREATE TABLE frequency (
    freq_code varchar(20) PRIMARY KEY,
    freq_desc varchar(50) NOT NULL,
    hours_between integer NOT NULL
);

CREATE TABLE frequency_slot (
    freq_code varchar(20) NOT NULL REFERENCES frequency,
    slot_no integer NOT NULL,
    fmc_desc varchar(50) NOT NULL,
    PRIMARY KEY (freq_code, slot_no)
);

-- A drug that the patient brought from home, as the nurse recorded it, and its checks.
CREATE TABLE brought_drug (
    pdc_slno serial PRIMARY KEY,
    ip_no varchar(20) NOT NULL REFERENCES admission,
    req_date timestamp NOT NULL,
    item_order integer NOT NULL,
    generic_code varchar(20) NOT NULL,
    generic_name varchar(100) NOT NULL,
    med_code varchar(20) NOT NULL,
    med_name varchar(100) NOT NULL,
    med_categ varchar(1) NOT NULL DEFAULT '',
    med_strength varchar(50) NOT NULL DEFAULT '',
    qty numeric NOT NULL,
    qty_uom varchar(20) NOT NULL,
    qty_uom_code varchar(20) NOT NULL,
    freq_code varchar(20) REFERENCES frequency,
    freq_text varchar(100) NOT NULL,
    freq_ds_code varchar(20) NOT NULL DEFAULT '',
    dose_times text NOT NULL DEFAULT '',
    route varchar(50) NOT NULL,
    route_code varchar(20) NOT NULL,
    dose_time varchar(8) NOT NULL,
    remarks varchar(200) NOT NULL DEFAULT '',
    remarks_code varchar(20) NOT NULL DEFAULT '',
    period numeric NOT NULL,
    period_type varchar(1) NOT NULL,
    total numeric NOT NULL DEFAULT 0,
    status varchar(20) NOT NULL DEFAULT '',
    mark boolean NOT NULL DEFAULT true,
    external boolean NOT NULL DEFAULT false,
    once_only boolean NOT NULL DEFAULT false,
    item_cancel varchar(1) NOT NULL DEFAULT 'I',
    verify varchar(1) NOT NULL DEFAULT 'N',
    reject boolean NOT NULL DEFAULT false,
    reject_remarks varchar(200) NOT NULL DEFAULT '',
    verified_by varchar(20),
    approved varchar(1) NOT NULL DEFAULT 'N',
    approved_by varchar(20)
);

-- The patient's drug schedule.
CREATE TABLE drug_schedule (
    ds_slno serial PRIMARY KEY,
    ip_no varchar(20) NOT NULL REFERENCES admission,
    pt_no varchar(20) NOT NULL,
    do_code varchar(20) NOT NULL,
    us_code varchar(20) NOT NULL,
    ou_code varchar(20) NOT NULL,
    ho_code varchar(20),
    schedule_date timestamp NOT NULL,
    brought_drug boolean NOT NULL
);

CREATE TABLE drug_schedule_item (
    dsi_slno serial PRIMARY KEY,
    ds_slno integer NOT NULL REFERENCES drug_schedule,
    pdc_slno integer NOT NULL REFERENCES brought_drug,
    gen_code varchar(20) NOT NULL,
    item_code varchar(20) NOT NULL,
    med_categ varchar(1) NOT NULL,
    med_strength varchar(50) NOT NULL,
    med_uom_code varchar(20),
    freq_code varchar(20),
    freq_text varchar(100) NOT NULL,
    freq_ds_code varchar(20) NOT NULL,
    dose_times time[],
    dose_qty integer NOT NULL,
    route_code varchar(20) NOT NULL,
    mr_code integer NOT NULL,
    schedule_time timestamp NOT NULL,
    remarks varchar(200) NOT NULL,
    remarks_code varchar(20) NOT NULL,
    qty numeric NOT NULL,
    period numeric NOT NULL,
    period_type varchar(1) NOT NULL,
    days_to_give integer NOT NULL,
    total_to_give numeric NOT NULL,
    pres_status varchar(20) NOT NULL,
    drug_marked boolean NOT NULL,
    external boolean NOT NULL,
    once_only boolean NOT NULL,
    brought_drug boolean NOT NULL
);
