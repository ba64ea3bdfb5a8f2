-- The part of the hospital's patient records that Patient Linking reads and writes.
-- Safe to run again: it creates only what is missing.

-- The patient register, filled by the wider hospital system.
CREATE TABLE IF NOT EXISTS patient (
    patient_no   varchar(10)  PRIMARY KEY,
    patient_name varchar(100) NOT NULL,
    gender       varchar(6)   NOT NULL CHECK (gender IN ('Male', 'Female')),
    birth_date   date         NOT NULL,
    address      varchar(250) NOT NULL DEFAULT '',
    mobile       varchar(20)  NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS relation (
    relation_code char(2)     PRIMARY KEY,
    relation_name varchar(20) NOT NULL
);

INSERT INTO relation (relation_code, relation_name) VALUES
    ('FT', 'Father'), ('MT', 'Mother'), ('CD', 'Child'), ('HB', 'Husband'), ('WF', 'Wife'),
    ('UL', 'Uncle'), ('SF', 'Self'), ('DR', 'Donor'), ('SG', 'Surrogate')
ON CONFLICT (relation_code) DO NOTHING;

-- A relative linked to a patient. data_from is where the link was made ('M': this page).
CREATE TABLE IF NOT EXISTS patient_linking (
    patient_no          varchar(10) NOT NULL REFERENCES patient (patient_no),
    relative_patient_no varchar(10) NOT NULL REFERENCES patient (patient_no),
    relation_code       char(2)     NOT NULL REFERENCES relation (relation_code),
    data_from           char(1)     NOT NULL,
    entry_date          date        NOT NULL,
    edit_date           timestamp   NOT NULL,
    PRIMARY KEY (patient_no, relative_patient_no)
);

-- A patient as the page shows one: Age is whole years and months ("45Y 3M"), YearAge the
-- whole years, AgeGender both ("45Y 3M / Male").
CREATE OR REPLACE VIEW patient_details AS
SELECT patient_no AS "PatientNo",
       patient_name AS "PatientName",
       gender AS "Gender",
       date_part('year', age(birth_date))::int || 'Y ' || date_part('month', age(birth_date))::int || 'M' AS "Age",
       date_part('year', age(birth_date))::int AS "YearAge",
       date_part('year', age(birth_date))::int || 'Y ' || date_part('month', age(birth_date))::int || 'M / ' || gender AS "AgeGender",
       address AS "Address",
       mobile AS "Mobile"
FROM patient;
