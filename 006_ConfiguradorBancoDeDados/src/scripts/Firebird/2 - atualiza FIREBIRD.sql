/* Atualizacao do banco de dados Firebird 3. */

UPDATE configs SET valor = valor WHERE 1 = 0;

/* Endereco (ip:porta) do Servico Online (WCF net.tcp), que os programas chamam: esta maquina. */
INSERT INTO configs (nome, valor) VALUES ('IPServidorOnline', '127.0.0.1:8733');
