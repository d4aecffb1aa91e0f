/* Atualizacao do banco de dados Firebird 3: nada a alterar apos a criacao. */

UPDATE configs SET valor = valor WHERE 1 = 0;
