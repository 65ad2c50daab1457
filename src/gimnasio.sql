-- The tables of the gym program's gimnasio.mdb that this module reads, with the columns it uses.
CREATE TABLE Parametros (servidorsmtp TEXT, EmailCorreo TEXT, RemitenteEmail TEXT, PuertoCorreo INTEGER, SslCorreo INTEGER, EmailMirelor TEXT, Contrasena TEXT, nombrecuenta TEXT, Nombre TEXT);
CREATE TABLE Socios (Cod INTEGER, Nom TEXT, Ema TEXT, Sex TEXT);
CREATE TABLE Email (Codigo INTEGER, email TEXT, Nombre TEXT, Estado TEXT);
