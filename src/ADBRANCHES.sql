-- Tables of the Branch Locations form (MySQL / MariaDB). Sizes follow the form's MaxLength; the
-- user and time columns hold text as the form writes it ("yyyyMMdd HH:mm").
CREATE TABLE adcompany (
  compcode INT NOT NULL PRIMARY KEY,
  compname VARCHAR(100)
);

CREATE TABLE adbranches (
  brancode INT NOT NULL PRIMARY KEY,
  brandesc VARCHAR(50),
  address VARCHAR(200),
  telno VARCHAR(50),
  mobileno VARCHAR(50),
  emailid VARCHAR(50),
  city VARCHAR(50),
  country VARCHAR(50),
  fbrposid VARCHAR(50),
  brancurrency VARCHAR(50),
  taxregno VARCHAR(50),
  targvalue DOUBLE,
  iscancel INT,
  entruser VARCHAR(50),
  entrdttm VARCHAR(14),
  updtuser VARCHAR(50),
  updtdttm VARCHAR(14)
);
