-- Schema of the database shared by Controle, Pedidos and Telao (MariaDB/MySQL).
-- Load into an empty database: mariadb pokerclube < db/schema.sql
-- The server runs with lower_case_table_names=1 (the code writes Caixa, MOVIMENTO, ...).
-- Plain statements separated by semicolons only: the tests load this file through MySqlScript.
-- Zero dates are allowed (the code compares with 0000-00-00), and code 0 is a real key value
-- in material (payment rows), so this session keeps it instead of generating a new one.
SET SESSION sql_mode = 'ALLOW_INVALID_DATES,NO_AUTO_VALUE_ON_ZERO';
SET NAMES utf8;

-- Tables of the shared database.
CREATE TABLE cadcid (
  SQL_COD_UF_CID INT UNSIGNED NOT NULL DEFAULT 0,
  SQL_NOM_CID VARCHAR(100) NOT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE caduf (
  SQL_COD_UF INT UNSIGNED NOT NULL,
  SQL_SIG_UF VARCHAR(2) NOT NULL DEFAULT '',
  PRIMARY KEY (SQL_COD_UF)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE caixa (
  cx_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  cx_data DATE DEFAULT NULL,
  cx_status CHAR(1) DEFAULT '',
  UNIQUE KEY (cx_data)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE cartao (
  ca_cpf VARCHAR(20) DEFAULT '',
  ca_cx_id INT NOT NULL DEFAULT 0,
  ca_entrada DATETIME DEFAULT CURRENT_TIMESTAMP,
  ca_numero INT NOT NULL DEFAULT 0,
  ca_status CHAR(1) DEFAULT '',
  PRIMARY KEY (ca_numero, ca_cx_id)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE cliente (
  cl_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  cl_apelido VARCHAR(100) DEFAULT '',
  cl_associa_data_hora DATETIME DEFAULT '0000-00-00 00:00:00',
  cl_associa_hora_pass INT DEFAULT 0,
  cl_associado_valor DECIMAL(10,2) DEFAULT 0,
  cl_bairro VARCHAR(100) DEFAULT '',
  cl_cartao INT DEFAULT 0,
  cl_cep VARCHAR(10) DEFAULT '',
  cl_cidade VARCHAR(100) DEFAULT '',
  cl_complemento VARCHAR(100) DEFAULT '',
  cl_cpf VARCHAR(20) NOT NULL DEFAULT '',
  cl_data_cadastra DATE DEFAULT NULL,
  cl_datanasc DATE DEFAULT NULL,
  cl_email VARCHAR(100) DEFAULT '',
  cl_endereco VARCHAR(100) DEFAULT '',
  cl_estado INT DEFAULT 0,
  cl_foto VARCHAR(255) DEFAULT NULL,
  cl_limite_credito DECIMAL(10,2) DEFAULT 0,
  cl_nivel INT DEFAULT 0,
  cl_nome VARCHAR(100) DEFAULT '',
  cl_numero INT DEFAULT 0,
  cl_pago INT DEFAULT 0,
  cl_patota VARCHAR(100) DEFAULT '',
  cl_pode_entrar INT DEFAULT 0,
  cl_pode_sair INT DEFAULT 0,
  cl_telefone VARCHAR(20) DEFAULT '',
  cl_uf VARCHAR(2) DEFAULT '',
  cl_whatsapp INT DEFAULT 0,
  UNIQUE KEY (cl_cpf)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE controle_estoque (
  ce_data DATE DEFAULT NULL,
  ce_documento VARCHAR(50) DEFAULT '',
  ce_e_s INT DEFAULT 0,
  ce_valor_total DECIMAL(10,2) DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE controle_estoque_itens (
  dce_codmat INT DEFAULT 0,
  dce_data DATE DEFAULT NULL,
  dce_documento VARCHAR(50) DEFAULT '',
  dce_e_s INT DEFAULT 0,
  dce_estoque INT DEFAULT 0,
  dce_imposto DECIMAL(10,2) DEFAULT 0,
  dce_item INT DEFAULT 0,
  dce_quantidade INT DEFAULT 0,
  dce_valor_unit DECIMAL(10,2) DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE eliminacoes (
  el_codmat INT DEFAULT 0,
  el_id_eliminado INT DEFAULT 0,
  el_id_eliminador INT DEFAULT 0,
  el_qtdade INT DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE estrutura (
  es_id INT DEFAULT 0,
  es_ante VARCHAR(20) DEFAULT '',
  es_bblind VARCHAR(20) DEFAULT '',
  es_estado INT DEFAULT 0,
  es_nivel VARCHAR(50) DEFAULT '',
  es_sblind VARCHAR(20) DEFAULT '',
  es_tempo INT DEFAULT 0,
  es_tipo CHAR(1) DEFAULT '',
  es_torneio_id INT DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE factores_jp_ranking (
  fjpr_id INT DEFAULT 0,
  fjpr_fmj1 DECIMAL(10,2) DEFAULT 0,
  fjpr_fmj2 DECIMAL(10,2) DEFAULT 0,
  fjpr_fmp DECIMAL(10,2) DEFAULT 0,
  fjpr_fmp1 DECIMAL(10,2) DEFAULT 0,
  fjpr_fmp2 DECIMAL(10,2) DEFAULT 0,
  fjpr_fmpp DECIMAL(10,2) DEFAULT 0,
  fjpr_tr_id INT DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE fatores_vpb_385 (
  fvpb_id INT DEFAULT 0,
  fvpb_ate DECIMAL(10,2) DEFAULT 0,
  fvpb_de DECIMAL(10,2) DEFAULT 0,
  fvpb_fator DECIMAL(10,2) DEFAULT 0,
  fvpb_tr_id INT DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE fec_caixa (
  fe_cx_id INT DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE fichalho (
  fi_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  fi_cx_id INT DEFAULT 0,
  fi_devolver DECIMAL(10,2) DEFAULT 0,
  fi_nome VARCHAR(100) DEFAULT '',
  fi_qtd INT DEFAULT 0,
  fi_sair DECIMAL(10,2) DEFAULT 0,
  fi_tipo INT DEFAULT 0,
  fi_usuario VARCHAR(50) DEFAULT '',
  fi_valor DECIMAL(10,2) DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE fichas_devol_por_dealer (
  fd_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  fd_cx_id INT DEFAULT 0,
  fd_nome VARCHAR(100) DEFAULT '',
  fd_usuario VARCHAR(50) DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE fichas_torneio (
  ft_cartao INT DEFAULT 0,
  ft_colocacao INT DEFAULT 0,
  ft_cpf VARCHAR(20) DEFAULT '',
  ft_cx_id INT DEFAULT 0,
  ft_inativa INT DEFAULT 0,
  ft_posicao INT DEFAULT 0,
  ft_premio DECIMAL(10,2) DEFAULT 0,
  ft_qtdfichas INT DEFAULT 0,
  ft_torneio_id INT DEFAULT 0,
  ft_valor INT DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE func_garcom (
  fc_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  fc_apelido VARCHAR(100) DEFAULT '',
  fc_bairro VARCHAR(100) DEFAULT '',
  fc_cep INT DEFAULT 0,
  fc_cidade VARCHAR(100) DEFAULT '',
  fc_complemento VARCHAR(100) DEFAULT '',
  fc_data_cadastra DATE DEFAULT NULL,
  fc_datanasc DATE DEFAULT NULL,
  fc_documento VARCHAR(20) DEFAULT '',
  fc_email VARCHAR(100) DEFAULT '',
  fc_endereco VARCHAR(100) DEFAULT '',
  fc_nome VARCHAR(100) DEFAULT '',
  fc_numero VARCHAR(100) DEFAULT '',
  fc_senha VARCHAR(50) DEFAULT '',
  fc_telefone VARCHAR(20) DEFAULT '',
  fc_uf VARCHAR(2) DEFAULT '',
  fc_whatsapp INT DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE grupo_produtos (
  gr_codigo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  gr_imp_codigo INT DEFAULT 0,
  gr_nome VARCHAR(100) DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE impressora (
  imp_codigo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  imp_endere_red VARCHAR(255) DEFAULT '',
  imp_nome VARCHAR(100) DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE itens_fichas_devol_por_dealer (
  ifd_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  fd_devol DECIMAL(10,2) DEFAULT 0,
  ifd_datahora DATETIME DEFAULT NULL,
  ifd_datahoraalterar DATETIME DEFAULT NULL,
  ifd_fd_id INT DEFAULT 0,
  ifd_qtd INT DEFAULT 0,
  ifd_valor DECIMAL(10,2) DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE jogadores_ranking (
  jr_cl_cpf VARCHAR(20) DEFAULT '',
  jr_pontos INT DEFAULT 0,
  jr_rk_id INT DEFAULT 0,
  jr_tr_id INT DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE juntar_torneio (
  ju_nome VARCHAR(100) DEFAULT '',
  ju_torneio_id INT DEFAULT 0,
  ju_torneio_id_id INT DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE log_erros (
  log_informacaoe TEXT
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE material (
  ma_codmat INT NOT NULL AUTO_INCREMENT,
  ma_compra DECIMAL(10,2) DEFAULT 0,
  ma_entrada DECIMAL(10,2) DEFAULT 0,
  ma_grupo INT DEFAULT 0,
  ma_nome VARCHAR(100) DEFAULT '',
  ma_saida DECIMAL(10,2) DEFAULT 0,
  ma_status CHAR(1) NOT NULL DEFAULT 'M',
  ma_subgrupo INT DEFAULT 0,
  ma_venda DECIMAL(10,2) DEFAULT 0,
  PRIMARY KEY (ma_codmat, ma_status)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE mesas_eliminadas (
  me_num INT DEFAULT 0,
  me_tr_id INT DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE movimento (
  mo_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  mo_acao INT DEFAULT 0,
  mo_acao_todas INT DEFAULT 0,
  mo_addon INT DEFAULT 0,
  mo_associado INT DEFAULT 0,
  mo_cartao INT DEFAULT 0,
  mo_codmat INT DEFAULT 0,
  mo_compensado INT DEFAULT 0,
  mo_compra DECIMAL(10,2) DEFAULT 0,
  mo_cortesia INT DEFAULT 0,
  mo_cpf VARCHAR(20) DEFAULT '',
  mo_cx_id INT DEFAULT 0,
  mo_cx_id_fichas INT DEFAULT 0,
  mo_data DATETIME DEFAULT NULL,
  mo_data_compensado VARCHAR(20) DEFAULT '',
  mo_desc DECIMAL(10,2) DEFAULT 0,
  mo_devolvidas DECIMAL(10,2) DEFAULT 0,
  mo_documento VARCHAR(50) DEFAULT '',
  mo_entrada INT DEFAULT 0,
  mo_entregue INT DEFAULT 0,
  mo_gratuito INT DEFAULT 0,
  mo_ma_status CHAR(1) DEFAULT '',
  mo_numero_garcom INT DEFAULT 0,
  mo_numero_pedido INT DEFAULT 0,
  mo_observacao VARCHAR(255) DEFAULT '',
  mo_pago DECIMAL(10,2) DEFAULT 0,
  mo_permanencia TIME DEFAULT NULL,
  mo_permanencia_vendicido VARCHAR(20) DEFAULT '',
  mo_qtd_fichas INT DEFAULT 0,
  mo_quantidade DECIMAL(10,2) DEFAULT 0,
  mo_rac_id INT DEFAULT 0,
  mo_rebuy INT DEFAULT 0,
  mo_rebuy_duplo INT DEFAULT 0,
  mo_recebido DECIMAL(10,2) DEFAULT 0,
  mo_reentrada INT DEFAULT 0,
  mo_start_by INT DEFAULT 0,
  mo_status CHAR(1) DEFAULT '',
  mo_super_addon INT DEFAULT 0,
  mo_taxa_delear_estado INT DEFAULT 0,
  mo_tipo_compra VARCHAR(50) DEFAULT '',
  mo_tipo_pag INT DEFAULT 0,
  mo_tipo_pagamento VARCHAR(50) DEFAULT '',
  mo_usuario VARCHAR(50) DEFAULT '',
  mo_vale DECIMAL(10,2) DEFAULT 0,
  mo_valor DECIMAL(10,2) DEFAULT 0,
  mo_valor_cartao_cobrado DECIMAL(10,2) DEFAULT 0,
  mo_valor_gratuito DECIMAL(10,2) DEFAULT 0,
  mo_valor_perdealer_cobrado DECIMAL(10,2) DEFAULT 0,
  mo_valortaxa DECIMAL(10,2) DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE opcoes_enabilitade (
  op_qaddon INT DEFAULT 0,
  op_qentreent VARCHAR(20) DEFAULT NULL,
  op_qfichas INT DEFAULT 0,
  op_qjogadores INT DEFAULT 0,
  op_qpremio INT DEFAULT 0,
  op_qrebuy INT DEFAULT 0,
  ope_addon_s_n INT DEFAULT 0,
  ope_entrada_s_n INT DEFAULT 0,
  ope_jog_s_n INT DEFAULT 0,
  ope_manual INT DEFAULT 0,
  ope_media_s_n INT DEFAULT 0,
  ope_premio_s_n INT DEFAULT 0,
  ope_rebuy_s_n INT DEFAULT 0,
  ope_tipo CHAR(1) DEFAULT '',
  ope_torneio_id INT DEFAULT 0,
  ope_tot_fichas_s_n INT DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE premiacao (
  pr_tipo CHAR(1) DEFAULT '',
  pre_colocacao INT DEFAULT 0,
  pre_texto VARCHAR(100) DEFAULT '',
  pre_torneio_id INT DEFAULT 0,
  pre_valor DECIMAL(10,2) DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE ranking (
  rk_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  rk_fac_man DECIMAL(10,2) DEFAULT 0,
  rk_fmj1 DECIMAL(10,2) DEFAULT 0,
  rk_fmj1_p DECIMAL(10,2) DEFAULT 0,
  rk_fmj2 DECIMAL(10,2) DEFAULT 0,
  rk_fmj2_p DECIMAL(10,2) DEFAULT 0,
  rk_fmjp DECIMAL(10,2) DEFAULT 0,
  rk_fmjp_p DECIMAL(10,2) DEFAULT 0,
  rk_fmp1 DECIMAL(10,2) DEFAULT 0,
  rk_fmp1_p DECIMAL(10,2) DEFAULT 0,
  rk_fmp2 DECIMAL(10,2) DEFAULT 0,
  rk_fmp2_p DECIMAL(10,2) DEFAULT 0,
  rk_fmp_p DECIMAL(10,2) DEFAULT 0,
  rk_fmp_pp DECIMAL(10,2) DEFAULT 0,
  rk_geral INT DEFAULT 0,
  rk_nome VARCHAR(100) DEFAULT '',
  rk_perc_col1 DECIMAL(10,2) DEFAULT 0,
  rk_perc_col2 DECIMAL(10,2) DEFAULT 0,
  rk_perc_col3 DECIMAL(10,2) DEFAULT 0,
  rk_perc_col4 DECIMAL(10,2) DEFAULT 0,
  rk_perc_col5 DECIMAL(10,2) DEFAULT 0,
  rk_perc_col6 DECIMAL(10,2) DEFAULT 0,
  rk_perc_col7 DECIMAL(10,2) DEFAULT 0,
  rk_perc_col8 DECIMAL(10,2) DEFAULT 0,
  rk_perc_col9 DECIMAL(10,2) DEFAULT 0,
  rk_pts_pre DECIMAL(10,2) DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE ranking_ranking (
  rk_id INT DEFAULT 0,
  trk_rk_id INT DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE rebuy (
  re_id INT DEFAULT 0,
  re_fichas INT DEFAULT 0,
  re_fichas_bonus_dealer INT DEFAULT 0,
  re_rebuy INT DEFAULT 0,
  re_valor DECIMAL(10,2) DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE relatorio_acaosocial (
  rac_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ra_tipopag INT DEFAULT 0,
  ra_usuario VARCHAR(50) DEFAULT '',
  rac_cpf VARCHAR(20) DEFAULT '',
  rac_cx_id INT DEFAULT 0,
  rac_fechamento INT DEFAULT 0,
  rac_qtdfichas INT DEFAULT 0,
  rac_tipo_compra VARCHAR(50) DEFAULT '',
  rac_valor DECIMAL(10,2) DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE relatorio_associados (
  ra_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ra_cpf VARCHAR(20) DEFAULT '',
  ra_cx_id INT DEFAULT 0,
  ra_data_associado DATETIME DEFAULT NULL,
  ra_fechamento INT DEFAULT 0,
  ra_tipopag INT DEFAULT 0,
  ra_usuario VARCHAR(50) DEFAULT '',
  ra_valor_assoc DECIMAL(10,2) DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE relatorio_caixa (
  rc_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  rc_cartao INT DEFAULT 0,
  rc_cpf VARCHAR(20) DEFAULT '',
  rc_cx_id INT DEFAULT 0,
  rc_descricao VARCHAR(100) DEFAULT '',
  rc_ma_status CHAR(1) DEFAULT '',
  rc_manual INT DEFAULT 0,
  rc_tr_id INT DEFAULT 0,
  rc_usuario VARCHAR(50) DEFAULT '',
  rc_valor DECIMAL(10,2) DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE relatorio_vendas (
  rvt_bar DECIMAL(10,2) DEFAULT 0,
  rvt_chipcount INT DEFAULT 0,
  rvt_cx_data DATE DEFAULT NULL,
  rvt_cx_id INT DEFAULT 0,
  rvt_dealer DECIMAL(10,2) DEFAULT 0,
  rvt_devolvido DECIMAL(10,2) DEFAULT 0,
  rvt_garantidos DECIMAL(10,2) DEFAULT 0,
  rvt_j_pote DECIMAL(10,2) DEFAULT 0,
  rvt_ma_status CHAR(1) DEFAULT '',
  rvt_pago DECIMAL(10,2) DEFAULT 0,
  rvt_premio DECIMAL(10,2) DEFAULT 0,
  rvt_qtd_adon INT DEFAULT 0,
  rvt_qtd_bonus_hr INT DEFAULT 0,
  rvt_qtd_entrada INT DEFAULT 0,
  rvt_qtd_rebuy INT DEFAULT 0,
  rvt_qtd_reentrada INT DEFAULT 0,
  rvt_qtd_starby INT DEFAULT 0,
  rvt_rake DECIMAL(10,2) DEFAULT 0,
  rvt_recebido DECIMAL(10,2) DEFAULT 0,
  rvt_saldo DECIMAL(10,2) DEFAULT 0,
  rvt_tot_fichas INT DEFAULT 0,
  rvt_total DECIMAL(10,2) DEFAULT 0,
  rvt_tr_id INT DEFAULT 0,
  rvt_vale DECIMAL(10,2) DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE releconomic (
  sql_dat_rel VARCHAR(8) DEFAULT '',
  sql_emp_rel INT DEFAULT 0,
  sql_hor_rel VARCHAR(6) DEFAULT '',
  sql_nom_rel VARCHAR(100) DEFAULT '',
  sql_par1_rel VARCHAR(100) DEFAULT '',
  sql_par2_rel VARCHAR(100) DEFAULT '',
  sql_par48_rel VARCHAR(100) DEFAULT '',
  sql_par50_rel VARCHAR(100) DEFAULT '',
  sql_pasta_pdf_rel VARCHAR(255) DEFAULT '',
  sql_usu_rel VARCHAR(100) DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE subgrupo_produtos (
  sgp_codigo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  spg_gp_codigo INT DEFAULT 0,
  spg_nome VARCHAR(100) DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE telao_conf (
  tc_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  tc_blinds_fonte_name VARCHAR(100) DEFAULT '',
  tc_blinds_fonte_tamhano INT DEFAULT 0,
  tc_col VARCHAR(30) DEFAULT '',
  tc_cor_letra VARCHAR(100) DEFAULT '',
  tc_encabe_fonte_name VARCHAR(100) DEFAULT '',
  tc_encabe_fonte_tamhano INT DEFAULT 0,
  tc_fondo VARCHAR(255) DEFAULT '',
  tc_foto_pub1 VARCHAR(255) DEFAULT '',
  tc_foto_pub10 VARCHAR(255) DEFAULT '',
  tc_foto_pub2 VARCHAR(255) DEFAULT '',
  tc_foto_pub3 VARCHAR(255) DEFAULT '',
  tc_foto_pub4 VARCHAR(255) DEFAULT '',
  tc_foto_pub5 VARCHAR(255) DEFAULT '',
  tc_foto_pub6 VARCHAR(255) DEFAULT '',
  tc_foto_pub7 VARCHAR(255) DEFAULT '',
  tc_foto_pub8 VARCHAR(255) DEFAULT '',
  tc_foto_pub9 VARCHAR(255) DEFAULT '',
  tc_letra_fonte_name VARCHAR(100) DEFAULT '',
  tc_letra_fonte_tamhano INT DEFAULT 0,
  tc_lgfichas_1 VARCHAR(255) DEFAULT '',
  tc_lgfichas_2 VARCHAR(255) DEFAULT '',
  tc_lgfichas_3 VARCHAR(255) DEFAULT '',
  tc_lgfichas_4 VARCHAR(255) DEFAULT '',
  tc_lgfvalor_1 DECIMAL(10,2) DEFAULT 0,
  tc_lgfvalor_2 DECIMAL(10,2) DEFAULT 0,
  tc_lgfvalor_3 DECIMAL(10,2) DEFAULT 0,
  tc_lgfvalor_4 DECIMAL(10,2) DEFAULT 0,
  tc_premiofonte VARCHAR(100) DEFAULT '',
  tc_premiofontecor VARCHAR(30) DEFAULT '',
  tc_premiofontesize INT DEFAULT 0,
  tc_son VARCHAR(255) DEFAULT '',
  tc_tempo_fonte_name VARCHAR(100) DEFAULT '',
  tc_tempo_fonte_tamhano INT DEFAULT 0,
  tc_txt_pub VARCHAR(255) DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE telao_tr_manual (
  tm_tr_data DATE DEFAULT NULL,
  tm_tr_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  tm_tr_jogadores INT DEFAULT 0,
  tm_tr_nome VARCHAR(100) DEFAULT '',
  tm_tr_premio DECIMAL(10,2) DEFAULT 0,
  tm_tr_qaddon INT DEFAULT 0,
  tm_tr_qfichas INT DEFAULT 0,
  tm_tr_qjog INT DEFAULT 0,
  tm_tr_qrebuy INT DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE tipospagamentos (
  tp_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  tp_ativo INT DEFAULT 0,
  tp_descricao VARCHAR(100) DEFAULT '',
  tp_diminiur_no_cx INT DEFAULT 0,
  tp_signo VARCHAR(10) DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE torneio (
  tr_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  tr_addon INT DEFAULT 0,
  tr_ajuste INT DEFAULT 0,
  tr_ante INT DEFAULT 0,
  tr_bonus_associado INT DEFAULT 0,
  tr_bonus_cortesia_rebuy INT DEFAULT 0,
  tr_bonus_fichas_assoc_addon INT DEFAULT 0,
  tr_bonus_fichas_assoc_rebuy INT DEFAULT 0,
  tr_bonus_fichas_assoc_reentrada INT DEFAULT 0,
  tr_bonus_fichas_assoc_start_by INT DEFAULT 0,
  tr_bonus_fichas_cortesia_addon INT DEFAULT 0,
  tr_bonus_fichas_cortesia_entrada INT DEFAULT 0,
  tr_bonus_fichas_cortesia_reentrada INT DEFAULT 0,
  tr_bonus_fichas_cortesia_start_by INT DEFAULT 0,
  tr_bonus_fichas_dealer_addon INT DEFAULT 0,
  tr_bonus_fichas_dealer_entrada INT DEFAULT 0,
  tr_bonus_fichas_dealer_rebuy INT DEFAULT 0,
  tr_bonus_fichas_dealer_reentrada INT DEFAULT 0,
  tr_bonus_fichas_dealer_start_by INT DEFAULT 0,
  tr_chkrebyprogressemdealer INT DEFAULT 0,
  tr_data DATETIME DEFAULT NULL,
  tr_datdesc DATETIME DEFAULT NULL,
  tr_entrada INT DEFAULT 0,
  tr_entrada_atehora DATETIME DEFAULT NULL,
  tr_fechado INT DEFAULT 0,
  tr_fichas_addon INT DEFAULT 0,
  tr_fichas_entrada INT DEFAULT 0,
  tr_fichas_rebuy INT DEFAULT 0,
  tr_finalbonu_atenivel INT DEFAULT 0,
  tr_garantidos DECIMAL(10,2) DEFAULT 0,
  tr_logo_evento LONGBLOB DEFAULT NULL,
  tr_mesa_ate INT DEFAULT 0,
  tr_mesa_de INT DEFAULT 0,
  tr_mesas_com INT DEFAULT 0,
  tr_nivel_ante INT DEFAULT 0,
  tr_nome VARCHAR(100) DEFAULT '',
  tr_per_acres_rank INT DEFAULT 0,
  tr_perc_dealer DECIMAL(10,2) DEFAULT 0,
  tr_pote DECIMAL(10,2) DEFAULT 0,
  tr_pote_dinhero DECIMAL(10,2) DEFAULT 0,
  tr_qtd_entrada INT DEFAULT 0,
  tr_qtd_fichas_reentrada INT DEFAULT 0,
  tr_qtd_fichas_start_by INT DEFAULT 0,
  tr_qtd_mesas INT DEFAULT 0,
  tr_qtd_rebuy INT DEFAULT 0,
  tr_qtdnivel INT DEFAULT 0,
  tr_rake_addon DECIMAL(10,2) DEFAULT 0,
  tr_rake_em_din INT DEFAULT 0,
  tr_rake_entrada DECIMAL(10,2) DEFAULT 0,
  tr_rake_rebuy DECIMAL(10,2) DEFAULT 0,
  tr_rake_reentrada DECIMAL(10,2) DEFAULT 0,
  tr_rake_startby DECIMAL(10,2) DEFAULT 0,
  tr_rebuy INT DEFAULT 0,
  tr_rebuy_duplo_factor_soma INT DEFAULT 0,
  tr_rebuy_duplo_prog INT DEFAULT 0,
  tr_rebuyduploprogresfichas INT DEFAULT 0,
  tr_reentrada INT DEFAULT 0,
  tr_reentrada_ate_nivel INT DEFAULT 0,
  tr_reentrada_atehora DATETIME DEFAULT NULL,
  tr_sorteio_automatico INT DEFAULT 0,
  tr_sorteio_randomica INT DEFAULT 0,
  tr_sorteio_reentrada INT DEFAULT 0,
  tr_start_by INT DEFAULT 0,
  tr_super_addon_perfichas DECIMAL(10,2) DEFAULT 0,
  tr_super_addon_pervalor DECIMAL(10,2) DEFAULT 0,
  tr_taxa DECIMAL(10,2) DEFAULT 0,
  tr_taxa_dealer DECIMAL(10,2) DEFAULT 0,
  tr_taxa_dinhero DECIMAL(10,2) DEFAULT 0,
  tr_tempo_time_chip DATETIME DEFAULT NULL,
  tr_time_chip INT DEFAULT 0,
  tr_time_chip_addon INT DEFAULT 0,
  tr_time_chip_rebuy INT DEFAULT 0,
  tr_time_chip_reentrada INT DEFAULT 0,
  tr_time_chip_start_by INT DEFAULT 0,
  tr_tot_pote DECIMAL(10,2) DEFAULT 0,
  tr_txtperdealer DECIMAL(10,2) DEFAULT 0,
  tr_valdesc DECIMAL(10,2) DEFAULT 0,
  tr_valor_addon DECIMAL(10,2) DEFAULT 0,
  tr_valor_entrada DECIMAL(10,2) DEFAULT 0,
  tr_valor_ranking DECIMAL(10,2) DEFAULT 0,
  tr_valor_rebuy DECIMAL(10,2) DEFAULT 0,
  tr_valor_reentrada DECIMAL(10,2) DEFAULT 0,
  tr_valor_start_by DECIMAL(10,2) DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE torneio_ranking (
  trk_rk_id INT DEFAULT 0,
  trk_tr_id INT DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE ultimo_sorteio (
  uls_mesa INT DEFAULT 0,
  uls_torneio INT DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE ultimo_uso (
  uu_id INT NOT NULL PRIMARY KEY,
  uu_id_config INT DEFAULT 0,
  uu_id_nivel VARCHAR(20) DEFAULT '',
  uu_minutos INT DEFAULT 0,
  uu_nome_nivel VARCHAR(50) DEFAULT '',
  uu_segundos INT DEFAULT 0,
  uu_tempo_prox_pausa VARCHAR(20) DEFAULT '',
  uu_tipo CHAR(1) DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE ultimo_usuario (
  usl_data DATETIME DEFAULT NULL,
  usl_usuario VARCHAR(50) DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- Tables Controle and Telao create themselves when they are missing (FrmADMIN, FrmAccessoSist,
-- Frm_Telao): here as the code creates them, plus the columns the code reads or writes.
-- empresas holds the licence row: none is made here.
CREATE TABLE empresas (
  codigo INT NOT NULL,
  e_nome VARCHAR(255),
  SegEmp VARCHAR(255),
  e_bloqueo VARCHAR(255) DEFAULT 'N',
  e_datacreacao VARCHAR(45),
  e_versao INT(11) DEFAULT 0,
  e_ultimo_acceso DATETIME DEFAULT '0001-01-01 00:00:00',
  e_dt VARCHAR(255) DEFAULT '',
  e_ula VARCHAR(255) DEFAULT '',
  e_ci VARCHAR(255) DEFAULT '',
  e_email VARCHAR(100) DEFAULT NULL,
  e_telefone VARCHAR(20) DEFAULT NULL,
  e_pasta_fotos_cliente VARCHAR(255) DEFAULT NULL,
  e_trazer_cliente_com_cartao INT DEFAULT 0,
  e_sugestao_documento_cliente INT DEFAULT 0,
  e_imprimir_comprovanteclassifica INT DEFAULT 0,
  e_alterar_permanecia_jog INT DEFAULT 0,
  e_limite_cred INT DEFAULT 0,
  e_sugestao_cartao_cliente INT DEFAULT 0,
  e_vincular_cliente INT DEFAULT 0,
  e_usar_associado INT DEFAULT 0,
  e_imprimir INT DEFAULT 0,
  e_touch INT DEFAULT 0,
  e_vendataxa DECIMAL(10,2) DEFAULT 0,
  e_taxa_cartaodebi DECIMAL(10,2) DEFAULT 0,
  e_taxa_cartaocred DECIMAL(10,2) DEFAULT 0,
  PRIMARY KEY (codigo)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE usuario (
  us_usuario VARCHAR(50) NOT NULL,
  us_senha VARCHAR(10) NOT NULL,
  us_tela1 INT(11) NOT NULL DEFAULT '0',
  us_tela2 INT(11) NOT NULL DEFAULT '0',
  us_tela3 INT(11) NOT NULL DEFAULT '0',
  us_tela4 INT(11) NOT NULL DEFAULT '0',
  us_tela5 INT(11) NOT NULL DEFAULT '0',
  us_tela6 INT(11) NOT NULL DEFAULT '0',
  us_tela7 INT(11) NOT NULL DEFAULT '0',
  us_tela8 INT(11) NOT NULL DEFAULT '1',
  us_tela9 INT(11) NOT NULL DEFAULT '0',
  us_tela10 INT(11) NOT NULL DEFAULT '0',
  us_tela11 INT(11) NOT NULL DEFAULT '0',
  us_tela13 INT(11) NOT NULL DEFAULT '0',
  us_tela14 INT(11) NOT NULL DEFAULT '0',
  us_tela15 INT(11) NOT NULL DEFAULT '0',
  us_tela16 INT NOT NULL DEFAULT 0,
  us_connectado INT NOT NULL DEFAULT 0,
  us_abr_fec_tro_cx INT NOT NULL DEFAULT 0,
  us_fazr_fehmento INT NOT NULL DEFAULT 0,
  us_caixa_geral INT NOT NULL DEFAULT 0,
  us_master INT NOT NULL DEFAULT 0,
  PRIMARY KEY (us_usuario)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE versao (
  id INT(11) NOT NULL AUTO_INCREMENT,
  numero_versao INT(11) NOT NULL,
  observasao LONGTEXT,
  alteracao LONGTEXT,
  PRIMARY KEY (id)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE versao_telao (
  id INT(11) NOT NULL AUTO_INCREMENT,
  numero_versao INT(11) NOT NULL,
  observasao LONGTEXT,
  alteracao LONGTEXT,
  PRIMARY KEY (id)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- Movements deleted from a client sheet (FrmFicha: LogExclusaoTransac).
CREATE TABLE log_exclusao (
  lg_id INT NOT NULL AUTO_INCREMENT,
  lg_modudo CHAR(1) DEFAULT '',
  lg_cliente VARCHAR(20) DEFAULT '',
  lg_usuario VARCHAR(50) DEFAULT '',
  lg_datahora DATETIME DEFAULT NULL,
  lg_tipotransac VARCHAR(100) DEFAULT '',
  lg_quantidade DECIMAL(10,2) DEFAULT 0,
  lg_valor DECIMAL(10,2) DEFAULT 0,
  lg_valfinanceiro DECIMAL(10,2) DEFAULT 0,
  lg_pago DECIMAL(10,2) DEFAULT 0,
  lg_tip_pag INT DEFAULT 0,
  lg_devol DECIMAL(10,2) DEFAULT 0,
  lg_receber DECIMAL(10,2) DEFAULT 0,
  PRIMARY KEY (lg_id)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- Open debt per client document, over every open movement (the Total divida of FrmFechamento).
-- Read by the client sheet of company 5140 (FrmFicha): one row per ca_cpf.
CREATE SQL SECURITY INVOKER VIEW divida_ativa AS
  SELECT ca_cpf, CAST(SUM((mo_quantidade * mo_valor) - (mo_pago + mo_devolvidas + mo_desc) - mo_valor_gratuito) AS DECIMAL(10,2)) AS saldo
  FROM movimento
  JOIN cartao ON ca_cpf = mo_cpf AND ca_cx_id = mo_cx_id
  JOIN material ON ma_codmat = mo_codmat AND ma_status = mo_ma_status
  WHERE mo_status = 'A'
  GROUP BY ca_cpf;

-- Seed rows the code needs on a new database.

-- Schema is current: Controle (FrmAccessoSist.versao_actual = 217) and Telao
-- (Frm_Telao.versao_actual = 32) compare the last numero_versao with their own and only run
-- versao.txt migrations, or restart as after a first install, when it is lower or missing.
INSERT INTO versao (id, numero_versao, observasao, alteracao) VALUES (1, 217, 'instalacao', NULL);
INSERT INTO versao_telao (id, numero_versao, observasao, alteracao) VALUES (1, 32, 'instalacao', NULL);

-- First user, as FrmAccessoSist inserts it when it creates usuario: teste/teste, every screen.
INSERT INTO usuario (us_usuario, us_senha, us_tela1, us_tela2, us_tela3, us_tela4, us_tela5, us_tela6, us_tela7, us_tela8, us_tela9, us_tela10, us_tela11, us_tela13, us_tela14, us_tela15, us_tela16)
  VALUES ('teste', 'teste', 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1);

-- Payment types the code refers to by id (mo_tipo_pag 1..9, FrmCaixa) and by the labels
-- of the cash report, 9 Deposito pdp as migration 152 inserts it.
INSERT INTO tipospagamentos (tp_id, tp_descricao, tp_signo, tp_ativo, tp_diminiur_no_cx) VALUES
  (1, 'Dinheiro', 'din', 1, 0),
  (2, 'Cartão Débito', 'cd', 1, 0),
  (3, 'Vale', 'vl', 1, 0),
  (4, 'Fichas', 'fch', 1, 0),
  (5, 'Cartão Crédito', 'cc', 1, 0),
  (6, 'Satélite', 'sat', 1, 0),
  (7, 'Cheque', 'chq', 1, 0),
  (8, 'Crédito online', 'co', 1, 0),
  (9, 'Deposito', 'pdp', 1, 0);

-- Material rows looked up by fixed code: 0 is the payment/closing row of each module (bar,
-- chips, tournaments), joined by mo_codmat = ma_codmat and ma_status = mo_ma_status and left
-- out of product lists by ma_codmat > 0, and 4 is the cash-game stay row FrmVincularCartao inserts.
INSERT INTO material (ma_codmat, ma_nome, ma_status) VALUES
  (0, 'PAGAMENTO', 'M'),
  (0, 'PAGAMENTO', 'F'),
  (0, 'PAGAMENTO', 'T'),
  (4, 'CASH GAME', 'F');

-- States (IBGE codes) and a city each, for the client and waiter forms.
INSERT INTO caduf (SQL_COD_UF, SQL_SIG_UF) VALUES
  (11, 'RO'), (12, 'AC'), (13, 'AM'), (14, 'RR'), (15, 'PA'), (16, 'AP'), (17, 'TO'),
  (21, 'MA'), (22, 'PI'), (23, 'CE'), (24, 'RN'), (25, 'PB'), (26, 'PE'), (27, 'AL'),
  (28, 'SE'), (29, 'BA'), (31, 'MG'), (32, 'ES'), (33, 'RJ'), (35, 'SP'), (41, 'PR'),
  (42, 'SC'), (43, 'RS'), (50, 'MS'), (51, 'MT'), (52, 'GO'), (53, 'DF');
INSERT INTO cadcid (SQL_COD_UF_CID, SQL_NOM_CID) VALUES
  (11, 'Porto Velho'), (12, 'Rio Branco'), (13, 'Manaus'), (14, 'Boa Vista'), (15, 'Belém'),
  (16, 'Macapá'), (17, 'Palmas'), (21, 'São Luís'), (22, 'Teresina'), (23, 'Fortaleza'),
  (24, 'Natal'), (25, 'João Pessoa'), (26, 'Recife'), (27, 'Maceió'), (28, 'Aracaju'),
  (29, 'Salvador'), (31, 'Belo Horizonte'), (32, 'Vitória'), (33, 'Rio de Janeiro'),
  (35, 'São Paulo'), (35, 'Campinas'), (41, 'Curitiba'), (42, 'Florianópolis'),
  (43, 'Porto Alegre'), (50, 'Campo Grande'), (51, 'Cuiabá'), (52, 'Goiânia'), (53, 'Brasília');

-- The chip sheet (FrmFicha) reads mo_permanencia, the stay time of a card, into a String: text, as
-- mo_permanencia_vendicido.
ALTER TABLE movimento MODIFY COLUMN mo_permanencia VARCHAR(20) DEFAULT NULL;
-- A closing row (material code 0) is printed by its material name: the receipts of FrmFicha,
-- FrmVendasBar, FrmFechamento and FrmTorneio tell a closing by the name FECHAMENTO.
UPDATE material SET ma_nome = 'FECHAMENTO' WHERE ma_codmat = 0;
-- A tournament is linked to a ranking once: the pair is a key (the link's rewrite deletes and
-- inserts pair by pair on two connections, which without a key lock each other's rows).
ALTER TABLE torneio_ranking ADD UNIQUE KEY IF NOT EXISTS trk_par (trk_rk_id, trk_tr_id);
