-- Tables and columns that POUpdtVOP reads and writes (MariaDB).
CREATE TABLE IF NOT EXISTS adsetup (
    pctrcode VARCHAR(15),
    bankcode VARCHAR(15)
);

CREATE TABLE IF NOT EXISTS adconfig (
    propertyname VARCHAR(50) NOT NULL PRIMARY KEY,
    propertyvalue VARCHAR(100)
);

CREATE TABLE IF NOT EXISTS adyears (
    yearfrom DATE
);

-- postdate: text that starts yyyyMMdd
CREATE TABLE IF NOT EXISTS adposting (
    postdate VARCHAR(20)
);

-- ctrldetl: 1 a control account, above 1 a detail account
CREATE TABLE IF NOT EXISTS glaccts (
    brancode INT NOT NULL,
    acctcode VARCHAR(15) NOT NULL,
    acctdesc VARCHAR(100),
    ctrldetl INT,
    PRIMARY KEY (brancode, acctcode)
);

CREATE TABLE IF NOT EXISTS glprojects (
    projcode VARCHAR(15) NOT NULL PRIMARY KEY,
    projdesc VARCHAR(100)
);

-- entrdate, updtdate: 'yyyyMMdd HH:mm'; cancdate: '', NULL or a formatted time
CREATE TABLE IF NOT EXISTS glmast (
    brancode INT NOT NULL,
    vochtype VARCHAR(10) NOT NULL,
    vochno VARCHAR(20) NOT NULL,
    vochdate DATE,
    corrcode VARCHAR(15),
    cheqno VARCHAR(20),
    cheqdate DATE,
    cheqdrwn VARCHAR(100),
    iscancel INT,
    islocked INT,
    cancuser VARCHAR(20),
    cancdate VARCHAR(20),
    entruser VARCHAR(20),
    entrdate VARCHAR(20),
    updtuser VARCHAR(20),
    updtdate VARCHAR(20),
    PRIMARY KEY (brancode, vochtype, vochno)
);

-- a save marks the old lines cancelled, inserts the new ones, then deletes the old: no unique key on tranno
CREATE TABLE IF NOT EXISTS gltran (
    brancode INT NOT NULL,
    vochtype VARCHAR(10) NOT NULL,
    vochno VARCHAR(20) NOT NULL,
    tranno INT NOT NULL,
    vochdate DATE,
    acctcode VARCHAR(15),
    acctcorr VARCHAR(15),
    refno VARCHAR(50),
    refdate DATE,
    remarks VARCHAR(200),
    amount DECIMAL(17,2),
    drcrtype CHAR(1),
    drcrsign INT,
    dramount DECIMAL(17,2),
    cramount DECIMAL(17,2),
    cctrcode VARCHAR(15),
    pctrcode VARCHAR(15),
    projcode VARCHAR(15),
    iscancel INT,
    KEY (brancode, vochtype, vochno)
);

CREATE TABLE IF NOT EXISTS gltranlink (
    brancode INT NOT NULL,
    vochtype VARCHAR(10) NOT NULL,
    vochno VARCHAR(20) NOT NULL,
    iscancel INT
);
