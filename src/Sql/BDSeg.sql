-- BDSeg: seguridad (usuarios, opciones por sistema, años de operación y bitácora).
CREATE TABLE SegUsuarios (
    SegUsuarios_ClaveUsuario varchar(10),
    SegUsuarios_NombreUsuario varchar(60),
    SegUsuarios_NombreCorto varchar(20),
    SegUsuarios_Password varchar(20),
    SegUsuarios_StatusActivo smallint
);

CREATE TABLE SegOpciones (
    SegOpciones_ClaveUsuario varchar(10),
    SegOpciones_Sistema smallint,
    SegOpciones_Opciones varchar(50)
);

CREATE TABLE SegAnos (
    SegAnos_Cve varchar(4),
    SegAnos_Vector varchar(200)
);

CREATE TABLE SegSeguridad (
    SegSeguridad_ClaveUsuario varchar(10),
    SegSeguridad_Sistema smallint,
    SegSeguridad_Tipo varchar(1),
    SegSeguridad_Actividad varchar(100),
    SegSeguridad_Fecha datetime,
    SegSeguridad_Hora varchar(8)
);
