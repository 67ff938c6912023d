-- The tables that the Discharge Analysis page reads and writes. Loaded by start.sh; it holds no patients.
CREATE TABLE IF NOT EXISTS doctors (
    doc_code varchar(20) PRIMARY KEY,
    doc_name varchar(100) NOT NULL
);

CREATE TABLE IF NOT EXISTS discharge_statuses (
    ipc_status varchar(20) PRIMARY KEY,
    description varchar(100) NOT NULL
);

CREATE TABLE IF NOT EXISTS discharge_analysis_types (
    dtcode varchar(20) PRIMARY KEY,
    description varchar(100) NOT NULL
);

CREATE TABLE IF NOT EXISTS inpatients (
    ipno varchar(20) PRIMARY KEY,
    patientname varchar(100) NOT NULL,
    sex char(1) NOT NULL,
    yearage int,
    monthage int,
    dayage int,
    admitdate timestamp NOT NULL,
    admitdocode varchar(20) REFERENCES doctors,
    nursingstation varchar(50) NOT NULL,
    roomtype varchar(50) NOT NULL,
    rmc_desc varchar(100),
    bedno varchar(20) NOT NULL,
    dischargedate timestamp,
    dischargedocode varchar(20) REFERENCES doctors,
    ipc_status varchar(20) REFERENCES discharge_statuses,
    actualreleasedate timestamp,
    dtcode varchar(20) REFERENCES discharge_analysis_types
);
