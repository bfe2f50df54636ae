-- Tables the treatment-history page reads, keyed by the patient's ID. The rest of the EMR writes
-- the rows. A vitals measurement of 0 means no reading and shows as an empty cell.
CREATE TABLE patient (
    patient_id   varchar(40) PRIMARY KEY,
    patient_name text NOT NULL
);

CREATE TABLE treatment (
    patient_id varchar(40) NOT NULL REFERENCES patient,
    ent_date   timestamp NOT NULL,
    diagnosis  text,
    treatment  text,
    username   text
);

CREATE TABLE vitals (
    patient_id  varchar(40) NOT NULL REFERENCES patient,
    ent_date    timestamp NOT NULL,
    temperature numeric NOT NULL DEFAULT 0,
    pulse       numeric NOT NULL DEFAULT 0,
    respiration numeric NOT NULL DEFAULT 0,
    sbp         numeric NOT NULL DEFAULT 0,
    dbp         numeric NOT NULL DEFAULT 0,
    weight      numeric NOT NULL DEFAULT 0,
    height      numeric NOT NULL DEFAULT 0,
    bmi         numeric NOT NULL DEFAULT 0,
    bsa         numeric NOT NULL DEFAULT 0,
    hr          numeric NOT NULL DEFAULT 0,
    headc       numeric NOT NULL DEFAULT 0,
    birthweight numeric NOT NULL DEFAULT 0,
    waistc      numeric NOT NULL DEFAULT 0,
    hipc        numeric NOT NULL DEFAULT 0,
    midarmc     numeric NOT NULL DEFAULT 0,
    headneckc   numeric NOT NULL DEFAULT 0,
    spo2        numeric NOT NULL DEFAULT 0,
    crt         numeric NOT NULL DEFAULT 0,
    bglevel     numeric NOT NULL DEFAULT 0,
    painscore   numeric NOT NULL DEFAULT 0,
    username    text
);

CREATE TABLE radiology (
    patient_id  varchar(40) NOT NULL REFERENCES patient,
    ent_date    timestamp NOT NULL,
    examination text,
    report      text,
    username    text
);

CREATE TABLE lab (
    patient_id varchar(40) NOT NULL REFERENCES patient,
    ent_date   timestamp NOT NULL,
    test_name  text,
    result     text,
    unit       text,
    username   text
);
