-- BDAut: licencias autorizadas. AutLicencias y vwLics se leen por posición.
CREATE TABLE AutLicencias (
    AutLicencias_Cve varchar(12),
    AutLicencias_Status smallint
);

CREATE TABLE AutVersiones (
    AutVersiones_Sistema smallint,
    AutVersiones_Version varchar(20)
);

CREATE TABLE AutLics (
    aSta varchar(1),
    aLic varchar(7),
    aLpc varchar(6),
    aFec datetime,
    aDias int,
    aTxt varchar(100),
    aNom varchar(80),
    aCn varchar(10),
    aFecCom datetime,
    aPos varchar(10),
    aRem varchar(10),
    aCol11 varchar(10),
    aCol12 varchar(10),
    aVecAut varchar(50),
    aVecPru varchar(50),
    aCol15 varchar(10),
    aCol16 varchar(10),
    aCol17 varchar(10),
    aCol18 varchar(10),
    aCol19 varchar(10),
    aCol20 varchar(10),
    aSnc varchar(10),
    aCol22 varchar(10),
    aCnx varchar(1)
);

CREATE VIEW vwLics AS SELECT * FROM AutLics;
