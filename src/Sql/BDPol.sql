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

-- Solicitudes de licencias grabadas, una por folio.
CREATE TABLE PolSolLic (
    PolSolLic_Folio varchar(8),
    PolSolLic_Fecha datetime,
    PolSolLic_Hora varchar(8),
    PolSolLic_Tiempo varchar(8),
    PolSolLic_NumAse varchar(10),
    PolSolLic_NomAse varchar(60),
    PolSolLic_NumCli varchar(10),
    PolSolLic_NomFis varchar(80),
    PolSolLic_NomCom varchar(80),
    PolSolLic_LicZalvirio varchar(6),
    PolSolLic_LicPc varchar(6),
    PolSolLic_Descripcion varchar(200),
    PolSolLic_Software varchar(50),
    PolSolLic_Cnx varchar(1),
    PolSolLic_Costo decimal(18,2)
);

-- Último folio de solicitud asignado.
CREATE TABLE PolFolios (
    PolFolios_Cve varchar(4),
    PolFolios_Folio int
);

-- Pólizas de sistemas, soporte y actualización de cada cliente.
CREATE TABLE PolPol (
    PolPol_NumCli varchar(10),
    PolPol_Sis smallint,
    PolPol_FecIniSis datetime,
    PolPol_FecFinSis datetime,
    PolPol_Sop smallint,
    PolPol_FecIniSop datetime,
    PolPol_FecFinSop datetime,
    PolPol_Act smallint
);

-- Software vendido a cada cliente: clave del sistema y su posición en los vectores.
CREATE TABLE PolVta (
    PolVta_NumCli varchar(10),
    PolVta_Sis varchar(6),
    PolVta_Pos smallint
);
