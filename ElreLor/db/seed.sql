-- First-run seed: one user (login admin, password admin, with every right), one company and the user's link to it.
-- Every other row comes from the program's own screens.
SET search_path = dbo, public;
INSERT INTO USUARIOS (USUARIO, NOME, LOGIN, SENHA, ALTERALINHADEBASE, EXECUTA_MEDICAO_OS, EXECUTA_FOLHADEPAGAMENTO,
  ALTERATABELADEPRECOSERVICOS) VALUES (1, 'Administrador', 'admin', 'admin', 1, 1, 1, 1);
INSERT INTO EMPRESAS (EMPRESA, FANTASIA, BANCODEDADOS, SERVIDOR, LOGIN, SENHA) VALUES (1, 'Empresa', 'pcp', 'localhost', 'pcp', '');
INSERT INTO EMPRESASUSUARIO (EMPRESA, USUARIO) VALUES (1, 1);
