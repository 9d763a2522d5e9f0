-- The tables behind the Sample Collection home page. Loaded at every start; creates what is missing.

-- The lab outlet of each hospital, and the outlet's parameters.
CREATE TABLE IF NOT EXISTS lab_outlet (
    ho_code text PRIMARY KEY,
    lb_code text NOT NULL
);
CREATE TABLE IF NOT EXISTS lab_parameter (
    ho_code text NOT NULL,
    lb_code text NOT NULL,
    from_date_before_days integer NOT NULL DEFAULT 0,   -- default From date: today less these days
    enable_service_no_search text NOT NULL DEFAULT 'Y', -- 'N' hides the Service# box
    PRIMARY KEY (ho_code, lb_code)
);

-- Rights such as module 'LR', type 'S', name 'IP_SAMPLE_COLLECTION' or 'OP_SAMPLE_COLLECTION'.
CREATE TABLE IF NOT EXISTS user_right (
    ho_code text NOT NULL,
    user_code text NOT NULL,
    module text NOT NULL,
    right_type text NOT NULL,
    right_name text NOT NULL
);

CREATE TABLE IF NOT EXISTS procedure_group (
    pg_code text PRIMARY KEY,
    pgc_desc text NOT NULL
);
-- The procedure groups given to a user for a module.
CREATE TABLE IF NOT EXISTS user_procedure_group (
    module text NOT NULL,
    user_code text NOT NULL,
    pg_code text NOT NULL REFERENCES procedure_group
);

CREATE TABLE IF NOT EXISTS nursing_station (
    ns_code text PRIMARY KEY,
    nsc_desc text NOT NULL,
    ho_code text NOT NULL
);

-- pt_type: 'VV' VVIP, 'VI' VIP, '' neither.
CREATE TABLE IF NOT EXISTS patient_type (
    pt_code text PRIMARY KEY,
    pt_type text NOT NULL DEFAULT ''
);

-- vl_diseases and cn_diseases: how many vulnerable and contagious diseases the patient has.
CREATE TABLE IF NOT EXISTS patient (
    pt_no text PRIMARY KEY,
    pt_name text NOT NULL,
    mobile text,
    vl_diseases integer NOT NULL DEFAULT 0,
    cn_diseases integer NOT NULL DEFAULT 0
);
-- allergy_type: 'D' allergy, 'X' intolerance.
CREATE TABLE IF NOT EXISTS patient_allergy (
    pt_no text NOT NULL REFERENCES patient,
    allergy_type text NOT NULL,
    allergen text NOT NULL
);

-- ipop: 'I' in-patient, 'O' out-patient (no nursing station). emergency: 'Y' or 'N'.
-- urgent: 'H' for a high-priority request.
CREATE TABLE IF NOT EXISTS bill (
    ho_code text NOT NULL,
    bill_no text NOT NULL,
    bill_slno integer NOT NULL DEFAULT 1,
    bill_date timestamp NOT NULL,
    bill_type text,
    ipop text NOT NULL,
    pt_no text REFERENCES patient,
    pt_code text REFERENCES patient_type,
    pg_code text REFERENCES procedure_group,
    ns_code text REFERENCES nursing_station,
    bed_no text,
    counter text,
    emergency text NOT NULL DEFAULT 'N',
    urgent text,
    service_no text,
    PRIMARY KEY (ho_code, bill_no, bill_slno)
);

-- The tokens handed out at the collection counter.
CREATE TABLE IF NOT EXISTS sample_token (
    token_no text NOT NULL,
    bill_date timestamp NOT NULL
);
