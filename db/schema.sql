-- The records department's tables that the Missing Chart page reads and writes.
CREATE TABLE doctor (
    docode     varchar(10) PRIMARY KEY,
    docname    varchar(100) NOT NULL,
    salutation varchar(10) NOT NULL,
    speciality varchar(100) NOT NULL
);

CREATE TABLE patient (
    pt_no      varchar(20) PRIMARY KEY,
    salutation varchar(10) NOT NULL,
    pt_name    varchar(100) NOT NULL
);

-- One chart for each visit: chc_type 'O' for OP, 'I' for IP. chd_out is when the chart was sent
-- out of the records department (NULL: never), chd_in when it came back (NULL: not yet).
CREATE TABLE visit_chart (
    pt_no      varchar(20) NOT NULL REFERENCES patient,
    vscslno    varchar(20) NOT NULL,
    chc_type   char(1) NOT NULL CHECK (chc_type IN ('O', 'I')),
    docode     varchar(10) NOT NULL REFERENCES doctor,
    visit_date date NOT NULL,
    chd_out    timestamp,
    chd_in     timestamp,
    PRIMARY KEY (pt_no, vscslno, chc_type)
);

-- The reason entered on the page for a chart that has not come back.
CREATE TABLE missing_chart_reason (
    pt_no    varchar(20) NOT NULL,
    vscslno  varchar(20) NOT NULL,
    chc_type char(1) NOT NULL,
    docode   varchar(10) NOT NULL,
    chd_out  timestamp NOT NULL,
    rs_code  varchar(10) NOT NULL,
    rs_desc  varchar(250) NOT NULL,
    PRIMARY KEY (pt_no, vscslno, chc_type)
);
