-- The EMR tables that the Confidential Data Hiding Doctors List page reads and writes (PostgreSQL).
CREATE TABLE department (
    dp_code varchar(10) PRIMARY KEY,
    dp_name varchar(100) NOT NULL
);

CREATE TABLE speciality (
    sp_code varchar(10) PRIMARY KEY,
    sp_desc varchar(100) NOT NULL
);

CREATE TABLE doctor (
    do_code varchar(10) PRIMARY KEY,
    do_name varchar(100) NOT NULL,
    dp_code varchar(10) NOT NULL REFERENCES department,
    sp_code varchar(10) REFERENCES speciality
);

-- A doctor whose consultation data is hidden in a department; a cancelled restriction keeps its row, with who cancelled it and when.
CREATE TABLE doctor_data_hiding (
    dh_id serial PRIMARY KEY,
    do_code varchar(10) NOT NULL REFERENCES doctor,
    dp_code varchar(10) NOT NULL REFERENCES department,
    us_code varchar(50) NOT NULL,
    ent_date timestamp(0) NOT NULL,
    dhc_mh_code varchar(10) NOT NULL,
    dhd_edit_date timestamp(0) NOT NULL,
    cancel_us_code varchar(50),
    cancel_date timestamp(0)
);
