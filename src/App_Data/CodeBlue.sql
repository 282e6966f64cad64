-- Code Blue Entry: the tables of the casualty module that the page uses (PostgreSQL), and a few masters to choose from.
-- Safe to run again: it creates what is missing and keeps what is there.

CREATE TABLE IF NOT EXISTS department (
    dp_code varchar(10) PRIMARY KEY,
    dp_name varchar(100) NOT NULL
);

CREATE TABLE IF NOT EXISTS doctor (
    do_code varchar(10) PRIMARY KEY,
    do_name varchar(100) NOT NULL
);

CREATE TABLE IF NOT EXISTS nurse (
    nr_slno varchar(10) PRIMARY KEY,
    nr_name varchar(100) NOT NULL
);

-- request numbers of the calls
CREATE SEQUENCE IF NOT EXISTS cacodeblue_no;

-- a code blue call of a patient visit
CREATE TABLE IF NOT EXISTS cacodeblue (
    cbc_slno varchar(20) PRIMARY KEY,
    pt_no varchar(20),
    vsc_slno varchar(20),
    do_code varchar(10),
    cbc_calledperson varchar(100) NOT NULL,
    cbd_calleddate timestamp NOT NULL,
    cbc_calledreason varchar(30),
    us_code varchar(20),
    ho_code varchar(10)
);

-- the staff who attended a call: a doctor (cbc_attenddocode), a nurse (cbc_attendnrslno) or another person by name
CREATE TABLE IF NOT EXISTS cacodebluedet (
    cbc_slno varchar(20) NOT NULL REFERENCES cacodeblue ON DELETE CASCADE,
    cbn_order numeric NOT NULL,
    dp_code varchar(10) NOT NULL,
    cbc_attendtype char(1) NOT NULL,
    cbc_attenddocode varchar(10),
    cbc_attendnrslno varchar(10),
    cbc_attendperson varchar(100),
    cbd_attendtime timestamp NOT NULL,
    PRIMARY KEY (cbc_slno, cbn_order)
);

INSERT INTO department (dp_code, dp_name) VALUES
    ('CAR', 'Cardiology'), ('EME', 'Emergency Medicine'), ('GEN', 'General Medicine'),
    ('ANA', 'Anaesthesiology'), ('ICU', 'Intensive Care')
ON CONFLICT DO NOTHING;

INSERT INTO doctor (do_code, do_name) VALUES
    ('D001', 'Anil Kumar'), ('D002', 'Beena Thomas'), ('D003', 'Charles Mathew'), ('D004', 'Deepa Nair')
ON CONFLICT DO NOTHING;

INSERT INTO nurse (nr_slno, nr_name) VALUES
    ('101', 'Asha Varghese'), ('102', 'Bindu Joseph'), ('103', 'Celine George')
ON CONFLICT DO NOTHING;
