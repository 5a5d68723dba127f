-- Schema of the OFICINACONCURSOS database on MariaDB, which stands in for SQL Server here.
-- Loaded into an empty or existing database: it only creates what is missing.
SET NAMES utf8mb4;

CREATE TABLE IF NOT EXISTS ambitos (
  idAmbito INT NOT NULL PRIMARY KEY,
  Descripcion VARCHAR(1000) NOT NULL
) DEFAULT CHARSET = utf8mb4;

CREATE TABLE IF NOT EXISTS descriptores (
  idDescriptor INT NOT NULL PRIMARY KEY,
  Descripcion VARCHAR(1000) NOT NULL
) DEFAULT CHARSET = utf8mb4;

CREATE TABLE IF NOT EXISTS etiquetas (
  idEtiqueta INT NOT NULL PRIMARY KEY,
  Descripcion VARCHAR(1000) NOT NULL
) DEFAULT CHARSET = utf8mb4;

CREATE TABLE IF NOT EXISTS ficheros (
  idFichero INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Fichero LONGBLOB,
  Tipo INT NOT NULL,
  FechaCreacion DATETIME,
  Descripcion VARCHAR(1000),
  NombreFichero VARCHAR(1000)
) DEFAULT CHARSET = utf8mb4;

CREATE TABLE IF NOT EXISTS tiposavisos (
  idTipoAviso INT NOT NULL PRIMARY KEY,
  Aviso VARCHAR(1000) NOT NULL
) DEFAULT CHARSET = utf8mb4;

CREATE TABLE IF NOT EXISTS tiposmodificaciones (
  idTipo INT NOT NULL PRIMARY KEY,
  Descripcion VARCHAR(1000) NOT NULL
) DEFAULT CHARSET = utf8mb4;

CREATE TABLE IF NOT EXISTS tiposrecursos (
  idTipoRecurso INT NOT NULL PRIMARY KEY,
  Descripcion VARCHAR(1000) NOT NULL
) DEFAULT CHARSET = utf8mb4;

CREATE TABLE IF NOT EXISTS usuarios (
  idUsuario INT NOT NULL PRIMARY KEY,
  Nombre VARCHAR(1000) NOT NULL
) DEFAULT CHARSET = utf8mb4;

CREATE TABLE IF NOT EXISTS publicaciones (
  idPublicacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  idBDMDB INT,
  Codigo VARCHAR(1000),
  Titulo VARCHAR(1000) NOT NULL,
  Convocante VARCHAR(1000) NOT NULL,
  idAmbito INT,
  idDescriptor INT,
  Fuente VARCHAR(1000) NOT NULL,
  PlazoInscripcion DATETIME,
  Circular INT NOT NULL,
  NumeroCircular VARCHAR(1000),
  FechaCircular DATETIME,
  FechaAlta DATETIME,
  Notas VARCHAR(1000),
  idUsuario INT,
  FechaEnvio DATETIME,
  Enlaces VARCHAR(1000),
  PlazoEntregaProyecto DATETIME,
  PlazoConsultaDocumentacion DATETIME,
  idFicheroHTML INT,
  VisibleEnWeb BOOLEAN NOT NULL,
  idFicheroImagen INT,
  Referencia VARCHAR(1000),
  NoticiaDestacada BOOLEAN NOT NULL,
  TipoPublicacion INT NOT NULL,
  FechaListoEnvio DATETIME,
  TituloDestacado VARCHAR(1000),
  CONSTRAINT FK_publicaciones_ambitos FOREIGN KEY (idAmbito) REFERENCES ambitos (idAmbito),
  CONSTRAINT FK_publicaciones_descriptores FOREIGN KEY (idDescriptor) REFERENCES descriptores (idDescriptor),
  CONSTRAINT FK_publicaciones_ficheros_01_HTML FOREIGN KEY (idFicheroHTML) REFERENCES ficheros (idFichero),
  CONSTRAINT FK_publicaciones_ficheros_02_Imagen FOREIGN KEY (idFicheroImagen) REFERENCES ficheros (idFichero)
) DEFAULT CHARSET = utf8mb4;

CREATE TABLE IF NOT EXISTS etiquetaspublicaciones (
  idEtiquetaPublicacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  idEtiqueta INT NOT NULL,
  idPublicacion INT NOT NULL,
  CONSTRAINT FK_etiquetaspublicaciones_etiquetas FOREIGN KEY (idEtiqueta) REFERENCES etiquetas (idEtiqueta),
  CONSTRAINT FK_etiquetaspublicaciones_etiquetaspublicaciones FOREIGN KEY (idPublicacion) REFERENCES publicaciones (idPublicacion)
) DEFAULT CHARSET = utf8mb4;

CREATE TABLE IF NOT EXISTS expedientepublicaciones (
  idExpediente INT NOT NULL PRIMARY KEY,
  idPublicacion INT NOT NULL,
  Codigo VARCHAR(1000),
  Descripcion VARCHAR(1000) NOT NULL,
  Fecha DATETIME NOT NULL,
  idFichero INT,
  idUsuario INT NOT NULL,
  CONSTRAINT FK_expedientepublicaciones_ficheros FOREIGN KEY (idFichero) REFERENCES ficheros (idFichero),
  CONSTRAINT FK_expedientepublicaciones_publicaciones FOREIGN KEY (idPublicacion) REFERENCES publicaciones (idPublicacion)
) DEFAULT CHARSET = utf8mb4;

CREATE TABLE IF NOT EXISTS modificaciones (
  idModificacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  idPublicacion INT NOT NULL,
  idFichero INT,
  idTipoModificacion INT,
  idTipoRecurso INT,
  idTipoAviso INT,
  MotivoRecurso VARCHAR(1000),
  VisibleEnWeb BOOLEAN NOT NULL,
  CONSTRAINT FK_modificaciones_ficheros FOREIGN KEY (idFichero) REFERENCES ficheros (idFichero),
  CONSTRAINT FK_modificaciones_publicaciones FOREIGN KEY (idPublicacion) REFERENCES publicaciones (idPublicacion),
  CONSTRAINT FK_modificaciones_tiposavisos FOREIGN KEY (idTipoAviso) REFERENCES tiposavisos (idTipoAviso),
  CONSTRAINT FK_modificaciones_tiposmodificaciones FOREIGN KEY (idTipoModificacion) REFERENCES tiposmodificaciones (idTipo),
  CONSTRAINT FK_modificaciones_tiposrecursos FOREIGN KEY (idTipoRecurso) REFERENCES tiposrecursos (idTipoRecurso)
) DEFAULT CHARSET = utf8mb4;

-- Utilidades.AhoraSqlServer asks for SQL Server's SYSDATETIME().
CREATE FUNCTION IF NOT EXISTS SYSDATETIME() RETURNS DATETIME(6) RETURN NOW(6);
