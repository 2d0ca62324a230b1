-- Esquema MariaDB da suite Lansaro. Carregado no banco padrão (lansaro) e no banco que faz as
-- vezes do SQL Server nesta máquina (lansaro_sqlserver); pode ser carregado de novo.

CREATE TABLE IF NOT EXISTS configuracao_gravacao (
  codigo INT NOT NULL PRIMARY KEY,
  caminho_arquivo_audio VARCHAR(255) NOT NULL,
  formato_gravacao INT NOT NULL,
  grava_24h TINYINT NOT NULL DEFAULT 0,
  duracao_minima INT NOT NULL DEFAULT 0,
  duracao_maxima INT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS configuracao_canal_gravacao (
  numero_canal INT NOT NULL,
  idioma INT NOT NULL,
  descricao VARCHAR(100) NOT NULL,
  PRIMARY KEY (numero_canal, idioma)
);

CREATE TABLE IF NOT EXISTS configuracao_multilinhas (
  codigo INT NOT NULL PRIMARY KEY,
  porta_udp INT NOT NULL
);

-- Ligações do mês; ServicoDeMigracaoDeLigacao as envia para ligacao_total.
CREATE TABLE IF NOT EXISTS ligacao_mes (
  codigo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  codigo_usuario INT NOT NULL DEFAULT 0,
  numero_bina VARCHAR(50) NOT NULL DEFAULT '',
  numero_canal INT NOT NULL,
  tipo_ligacao INT NOT NULL,
  ramal VARCHAR(20) NOT NULL DEFAULT '',
  observacao VARCHAR(255) NOT NULL DEFAULT '',
  serial_hardware VARCHAR(50) NOT NULL DEFAULT '',
  software_gerador INT NOT NULL,
  data_inicio DATETIME NOT NULL,
  data_fim DATETIME NULL,
  codigo_ocorrencia INT NOT NULL DEFAULT 0,
  converteu_mp3 TINYINT NOT NULL DEFAULT 0,
  nome_arquivo VARCHAR(255) NOT NULL,
  duracao INT NOT NULL DEFAULT 0,
  usuario_logado VARCHAR(50) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS ligacao_total LIKE ligacao_mes;

-- Ligações em curso, uma por produto e canal, gravadas pelo gravador para os supervisores.
CREATE TABLE IF NOT EXISTS ligacao_em_andamento (
  produto INT NOT NULL,
  numero_canal INT NOT NULL,
  data_inicio VARCHAR(10) NOT NULL,
  data_fim VARCHAR(10) NOT NULL DEFAULT '',
  hora_inicio VARCHAR(8) NOT NULL,
  hora_fim VARCHAR(8) NOT NULL DEFAULT '',
  bina VARCHAR(50) NOT NULL DEFAULT '',
  nome_arquivo VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (produto, numero_canal)
);

-- Configuração inicial desta máquina (o configurador a altera).
INSERT IGNORE INTO configuracao_gravacao VALUES (1, '/var/lib/lansaro/gravacoes', 2, 0, 0, 60);
INSERT IGNORE INTO configuracao_multilinhas VALUES (1, 7010);

-- Canais de gravação ativos ou inativos (ServicoDeCanal); um canal sem registro conta como ativo.
CREATE TABLE IF NOT EXISTS canal (
  numero_canal INT NOT NULL PRIMARY KEY,
  codigo_usuario INT NOT NULL DEFAULT 0,
  descricao VARCHAR(100) NOT NULL DEFAULT '',
  esta_ativo TINYINT(1) NOT NULL DEFAULT 1,
  observacao VARCHAR(255) NOT NULL DEFAULT ''
);

-- Produtos do configurador (ServicoDeProdutoLansaro): um bloco por produto na janela principal.
CREATE TABLE IF NOT EXISTS produto_lansaro (
  produto INT NOT NULL PRIMARY KEY,
  descricao VARCHAR(100) NOT NULL,
  esta_instalado TINYINT(1) NOT NULL DEFAULT 0
);

INSERT IGNORE INTO produto_lansaro (produto, descricao, esta_instalado) VALUES
  (10, 'Rastreio USB', 1), (11, 'Rastreio IP', 0), (12, 'Rastreio E1', 0), (13, 'Voip', 0);

-- Usuários dos canais (ServicoDeUsuarioDeCanal).
CREATE TABLE IF NOT EXISTS usuario_canal (
  codigo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  numero_canal INT NOT NULL,
  nome VARCHAR(100) NOT NULL,
  ramal VARCHAR(20) NOT NULL DEFAULT '',
  email VARCHAR(100) NOT NULL DEFAULT '',
  telefone VARCHAR(30) NOT NULL DEFAULT '',
  celular VARCHAR(30) NOT NULL DEFAULT '',
  departamento VARCHAR(100) NOT NULL DEFAULT '',
  cargo VARCHAR(100) NOT NULL DEFAULT '',
  login VARCHAR(50) NOT NULL DEFAULT '',
  observacao VARCHAR(255) NOT NULL DEFAULT ''
);

-- Executáveis da gravação monitorados (ServicoDeGerenciadorDeServicos).
CREATE TABLE IF NOT EXISTS arquivo_exe_monitoramento (
  nome_arquivo VARCHAR(255) NOT NULL PRIMARY KEY
);

-- Ocorrências dos gravadores por produto (1 Monolinha USB, 2 Multilinhas, 5 Liner); o código de
-- cada ocorrência tem o sentido do seu produto (ObjetosDeNegocio.Ocorrencia).
CREATE TABLE IF NOT EXISTS ocorrencia (
  codigo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  codigo_ocorrencia INT NOT NULL,
  produto INT NOT NULL,
  serial_hardware VARCHAR(50) NOT NULL DEFAULT '',
  data_ocorrencia DATETIME NOT NULL,
  hora_ocorrencia DATETIME NOT NULL,
  numero_canal INT NOT NULL DEFAULT 0
);

-- Contatos do sistema (ServicoDeContato) e seus telefones (codigo_contato: o contato dono).
CREATE TABLE IF NOT EXISTS contato (
  codigo INT NOT NULL PRIMARY KEY,
  codigo_usuario INT NOT NULL DEFAULT 0,
  nome VARCHAR(100) NOT NULL,
  empresa VARCHAR(100) NOT NULL DEFAULT '',
  endereco VARCHAR(255) NOT NULL DEFAULT '',
  bairro VARCHAR(100) NOT NULL DEFAULT '',
  cidade VARCHAR(100) NOT NULL DEFAULT '',
  estado VARCHAR(50) NOT NULL DEFAULT '',
  cep VARCHAR(20) NOT NULL DEFAULT '',
  complemento VARCHAR(100) NOT NULL DEFAULT '',
  email VARCHAR(100) NOT NULL DEFAULT '',
  site VARCHAR(100) NOT NULL DEFAULT '',
  cargo VARCHAR(100) NOT NULL DEFAULT '',
  codigo_grupo INT NOT NULL DEFAULT 0,
  observacao VARCHAR(255) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS telefone (
  codigo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  codigo_contato INT NOT NULL,
  numero VARCHAR(30) NOT NULL,
  tipo INT NOT NULL,
  ramal VARCHAR(20) NOT NULL DEFAULT ''
);

-- A tabela de uma base de contatos de origem (.mdf), que o migrador de contatos lê pela entrada
-- SqlServer das configurações (aqui o banco lansaro_sqlserver).
CREATE TABLE IF NOT EXISTS contatos (
  nome VARCHAR(100),
  fone1 VARCHAR(30),
  fone2 VARCHAR(30),
  fone3 VARCHAR(30),
  fone4 VARCHAR(30),
  email VARCHAR(100),
  endereco VARCHAR(255),
  observacao VARCHAR(255)
);

-- Estado da conexão de cada placa do gravador multilinhas.
CREATE TABLE IF NOT EXISTS conexao_hardware (
  serial_hardware VARCHAR(50) NOT NULL PRIMARY KEY,
  esta_conectado TINYINT NOT NULL,
  data DATETIME NOT NULL
);

-- Notificações do gravador (placa perdida, linha desconectada).
CREATE TABLE IF NOT EXISTS notificacao (
  codigo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  produto INT NOT NULL,
  numero_canal INT NOT NULL,
  serial_hardware VARCHAR(50) NOT NULL,
  mensagem VARCHAR(255) NOT NULL,
  data DATETIME NOT NULL
);

-- Pedidos de escuta em tempo real: o gravador envia o áudio do canal por UDP a ip_solicitante:porta.
CREATE TABLE IF NOT EXISTS escuta_tempo_real (
  numero_canal INT NOT NULL,
  ip_solicitante VARCHAR(50) NOT NULL,
  porta INT NOT NULL
);

-- Gravações deletadas (o nome como em ligacao_mes, relativo à pasta das gravações).
CREATE TABLE IF NOT EXISTS ligacao_deletada (
  codigo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nome_arquivo VARCHAR(255) NOT NULL,
  numero_bina VARCHAR(50) NOT NULL DEFAULT '',
  data_deletado DATETIME NOT NULL,
  descricao_ocorrencia VARCHAR(255) NOT NULL DEFAULT '',
  usuario_logado VARCHAR(50) NOT NULL DEFAULT ''
);

-- Alarmes da placa E1 (códigos 1, 2, 4, 8, 16, 64, 128, 256; 255 e 999 erro geral).
CREATE TABLE IF NOT EXISTS alarme_e1 (
  codigo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  codigo_alarme INT NOT NULL,
  status_alarme VARCHAR(50) NOT NULL DEFAULT '',
  data_alarme DATETIME NOT NULL,
  numero_bina VARCHAR(50) NOT NULL DEFAULT '',
  arquivo_em_gravacao VARCHAR(255) NOT NULL DEFAULT ''
);
