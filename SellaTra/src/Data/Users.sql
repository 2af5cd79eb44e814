-- Users.mdb: calibration users of frmADLogger (added from the form; none shipped).
CREATE TABLE Cadastros ("Usuário" TEXT, Senha TEXT, Nome TEXT, Sobrenome TEXT, Level INTEGER);
