-- BDPol: pólizas de servicio. PolPrm se lee por posición (6, 7, 10 y 13).
CREATE TABLE PolPrm (
    PolPrm_Cve varchar(4),
    PolPrm_Nombre varchar(60),
    PolPrm_Col2 varchar(10),
    PolPrm_Col3 varchar(10),
    PolPrm_Col4 varchar(10),
    PolPrm_Col5 varchar(10),
    PolPrm_HorSis decimal(18,2),
    PolPrm_HorSop decimal(18,2),
    PolPrm_Col8 varchar(10),
    PolPrm_Col9 varchar(10),
    PolPrm_VecPol varchar(100),
    PolPrm_Col11 varchar(10),
    PolPrm_Col12 varchar(10),
    PolPrm_eMailLicSol varchar(100)
);
