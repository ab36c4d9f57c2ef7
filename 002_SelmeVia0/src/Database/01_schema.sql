-- Production Management 3.0: the tables, keys and relations the program uses (SQL Server, schema dbo).
-- Ids that the program writes itself (max(id) + 1, getMaxId, explicit values) are plain int keys;
-- IDENTITY only where the program creates rows without an id. Columns of the positional
-- "insert into X values (...)" statements come first, in that order. "None" in an optional
-- reference column (cantiere.livello/subledger, lavoro.cdc) is NULL, never 0.

-- Lists ----------------------------------------------------------------------------------------

CREATE TABLE [dbo].[turno] (
    [id] int NOT NULL,
    [nome] nvarchar(50) NOT NULL,
    [attivo] bit NULL,
    [visibile_capiturno] bit NULL,
    [rettifica_dati] bit NULL,
    [visibile_capiturno_assenze_indennita] bit NOT NULL DEFAULT (0),
    CONSTRAINT [PK_turno] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[operaio] (
    [matricola] nvarchar(10) NOT NULL,
    [cognome] nvarchar(50) NOT NULL,
    [nome] nvarchar(50) NOT NULL,
    [nota] nvarchar(255) NULL,
    [capoturno] bit NULL,
    [turno] int NULL,
    [attivo] bit NULL,
    [visibile_capiturno] bit NULL,
    CONSTRAINT [PK_operaio] PRIMARY KEY ([matricola])
)
GO

CREATE TABLE [dbo].[stato_presenza] (
    [id_stato] int NOT NULL,
    [descrizione] nvarchar(100) NULL,
    [attivo] bit NULL,
    [posizione] int NULL,
    [description] nvarchar(100) NULL,
    [carica_capoturno] bit NULL,
    [carica_operaio] bit NULL,
    [presente] bit NULL,
    [manutenzione] bit NULL,
    [sostituzione_capoturno] bit NULL,
    CONSTRAINT [PK_stato_presenza] PRIMARY KEY ([id_stato])
)
GO

CREATE TABLE [dbo].[livelli] (
    [id] int NOT NULL,
    [descrizione] nvarchar(100) NULL,
    [cdc] nvarchar(50) NULL,
    [attivo] bit NULL,
    [posizione] int NULL,
    CONSTRAINT [PK_livelli] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[cdc] (
    [id] int NOT NULL,
    [cdc] nvarchar(50) NULL,
    [descrizione] nvarchar(100) NULL,
    [attivo] bit NULL,
    CONSTRAINT [PK_cdc] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[subledger] (
    [id] int NOT NULL,
    [subledger] nvarchar(50) NULL,
    [descrizione] nvarchar(100) NULL,
    [attivo] bit NULL,
    CONSTRAINT [PK_subledger] PRIMARY KEY ([id])
)
GO

-- zona: 0 Nord, 1 Sud, 2 Generale, 3 Estensione Sud, 4 Estensione Nord
CREATE TABLE [dbo].[cantiere] (
    [id] int NOT NULL,
    [nome] nvarchar(100) NULL,
    [zona] int NOT NULL DEFAULT (0),
    [posizione] int NULL,
    [attivo] bit NULL,
    [livello] int NULL,
    [subledger] int NULL,
    [rampa] bit NULL,
    [esplorazione] bit NULL,
    CONSTRAINT [PK_cantiere] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[lavoro] (
    [id] int NOT NULL,
    [descrizione] nvarchar(100) NULL,
    [cdc] int NULL,
    [zona] int NULL,
    [preparazione] bit NULL,
    [coltivazione] bit NULL,
    [ripiena] bit NULL,
    [battuti] bit NULL,
    [rampe] bit NULL,
    [esplorazione] bit NULL,
    [manutenzione] bit NULL,
    [officina] bit NULL,
    [attivo] bit NULL,
    [posizione] int NULL,
    [cemento] float NULL,
    [fluidificante] float NULL,
    [db] float NULL,
    [description] nvarchar(100) NULL,
    CONSTRAINT [PK_lavoro] PRIMARY KEY ([id])
)
GO

-- tipo: Pala, Ripiena, Solo Officina, Altro
CREATE TABLE [dbo].[macchine] (
    [id] int NOT NULL,
    [descrizione] nvarchar(100) NULL,
    [tonnellate] float NULL,
    [gasolio] bit NULL,
    [attiva] bit NULL,
    [mq] float NULL,
    [portata] float NULL,
    [tipo] nvarchar(20) NULL,
    [posizione] int NULL,
    [codice] nvarchar(50) NULL,
    [cdc_officina] nvarchar(50) NULL,
    [visibile_capiturno] bit NULL,
    [visibile_officina] bit NULL,
    [specifica_attivita] bit NULL,
    CONSTRAINT [PK_macchine] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[AttivitaMacchine] (
    [Id] int IDENTITY(1,1) NOT NULL,
    [Descrizione] nvarchar(100) NULL,
    [Attiva] bit NOT NULL DEFAULT (1),
    [ConteggiaAvanzamento] bit NOT NULL DEFAULT (0),
    CONSTRAINT [PK_AttivitaMacchine] PRIMARY KEY ([Id])
)
GO

CREATE TABLE [dbo].[MacchineAttivita] (
    [Id] int IDENTITY(1,1) NOT NULL,
    [FK_Macchina] int NOT NULL,
    [FK_Attivita] int NOT NULL,
    CONSTRAINT [PK_MacchineAttivita] PRIMARY KEY ([Id])
)
GO

CREATE TABLE [dbo].[categorie_materiale] (
    [Id] int IDENTITY(1,1) NOT NULL,
    [Descrizione] nvarchar(100) NULL,
    CONSTRAINT [PK_categorie_materiale] PRIMARY KEY ([Id])
)
GO

CREATE TABLE [dbo].[materiale] (
    [id] int NOT NULL,
    [descrizione] nvarchar(100) NULL,
    [posizione] int NULL,
    [preparazione] bit NULL,
    [coltivazione] bit NULL,
    [ripiena] bit NULL,
    [attivo] bit NULL,
    [officina] bit NULL,
    [manutenzione] bit NULL,
    [unita] nvarchar(15) NULL,
    [costo] float NULL,
    [peso] float NULL,
    [codice_magazzino] nvarchar(50) NULL,
    [FK_Categoria] int NULL,
    [ins_mensile] bit NULL,
    [ins_auto_ripiena] bit NULL,
    [valore_per_mq_ripiena] float NULL,
    [cemento] bit NULL,
    [fluidificante] bit NULL,
    CONSTRAINT [PK_materiale] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[esplosivo] (
    [id] int NOT NULL,
    [descrizione] nvarchar(100) NULL,
    [posizione] int NULL,
    [attivo] bit NULL,
    [codiceMagazzino] nvarchar(50) NULL,
    [costo] float NULL,
    CONSTRAINT [PK_esplosivo] PRIMARY KEY ([id])
)
GO

-- Shift reports and their details ----------------------------------------------------------------

-- cantiere -1 means "cantiere generale" (the reports treat it apart); such reports need a cantiere row -1.
CREATE TABLE [dbo].[rapportino] (
    [id] int NOT NULL,
    [data] datetime NOT NULL,
    [settimana] int NOT NULL,
    [turno] int NOT NULL,
    [capoturno] nvarchar(10) NOT NULL,
    [cantiere] int NOT NULL,
    [lavoro] int NOT NULL,
    [coefficiente] float NOT NULL,
    [ore_tot] float NOT NULL,
    [sotto_talco] bit NULL,
    [sotto_cemento] bit NULL,
    [dettaglio_turno] nvarchar(20) NULL,
    [sabato] bit NULL,
    [conteggia_sterile] bit NULL,
    [metri_avanzamento] float NULL,
    [metri_scavo] float NULL,
    [effettuato_avanzamento] bit NULL,
    CONSTRAINT [PK_rapportino] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[estrazione] (
    [id] int NOT NULL,
    [rapportino] int NOT NULL,
    [pala] int NULL,
    [ore] float NOT NULL,
    [bianco] float NULL,
    [grigio] float NULL,
    [doc] float NULL,
    [sterile] float NULL,
    [sterile_talcoso] float NULL,
    [tonnellateBenna] float NOT NULL DEFAULT (0),
    CONSTRAINT [PK_estrazione] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[ripiena] (
    [id] int NOT NULL,
    [rapportino] int NOT NULL,
    [mezzo] int NOT NULL,
    [ore] float NOT NULL,
    [viaggi] int NOT NULL,
    CONSTRAINT [PK_ripiena] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[cdc_operai] (
    [id] int NOT NULL,
    [data] datetime NULL,
    [settimana] int NULL,
    [matricola] nvarchar(10) NOT NULL,
    [rapportino] int NOT NULL,
    [ore] float NOT NULL,
    [db] float NULL,
    CONSTRAINT [PK_cdc_operai] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[utilizzo_esplosivo] (
    [id] int NOT NULL,
    [rapportino] int NULL,
    [esplosivo] int NULL,
    [quantita] float NULL,
    CONSTRAINT [PK_utilizzo_esplosivo] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[utilizzo_macchine] (
    [id] int NOT NULL,
    [rapportino] int NULL,
    [macchina] int NULL,
    [ore] float NULL,
    [FK_Attivita] int NULL,
    CONSTRAINT [PK_utilizzo_macchine] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[utilizzo_materiale] (
    [id] int NOT NULL,
    [rapportino] int NULL,
    [materiale] int NULL,
    [quantita] float NULL,
    [idRipiena] int NULL,
    CONSTRAINT [PK_utilizzo_materiale] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[attivita_rapportino] (
    [Id] int IDENTITY(1,1) NOT NULL,
    [FK_Rapportino] int NOT NULL,
    [DescrizioneAttivita] nvarchar(255) NULL,
    CONSTRAINT [PK_attivita_rapportino] PRIMARY KEY ([Id])
)
GO

CREATE TABLE [dbo].[GlossarioAttivitaCantieri] (
    [Id] int IDENTITY(1,1) NOT NULL,
    [Nome] nvarchar(100) NULL,
    [Attiva] bit NOT NULL DEFAULT (1),
    CONSTRAINT [PK_GlossarioAttivitaCantieri] PRIMARY KEY ([Id])
)
GO

-- Attendance, absences, allowances, users --------------------------------------------------------

CREATE TABLE [dbo].[presenza] (
    [id] int NOT NULL,
    [data] datetime NOT NULL,
    [settimana] int NOT NULL,
    [matricola] nvarchar(10) NOT NULL,
    [stato] int NOT NULL,
    [turno] int NOT NULL,
    [ore_tot] float NULL,
    [sabato] bit NOT NULL DEFAULT (0),
    [primo_turno_sabato] bit NOT NULL DEFAULT (0),
    [secondo_turno_sabato] bit NOT NULL DEFAULT (0),
    CONSTRAINT [PK_presenza] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[anomalie_presenze] (
    [Id] int IDENTITY(1,1) NOT NULL,
    [Descrizione] nvarchar(100) NULL,
    [Attivo] bit NULL,
    CONSTRAINT [PK_anomalie_presenze] PRIMARY KEY ([Id])
)
GO

-- FK_Operaio: the worker (EF nav operaio); FK_Capoturno: who assigned it (EF nav operaio1).
CREATE TABLE [dbo].[anomalie_presenze_operai] (
    [Id] int IDENTITY(1,1) NOT NULL,
    [Data] datetime NOT NULL,
    [FK_Anomalia] int NOT NULL,
    [FK_Operaio] nvarchar(10) NOT NULL,
    [FK_Capoturno] nvarchar(10) NOT NULL,
    [Ore] int NULL,
    [Minuti] int NULL,
    [Note] nvarchar(255) NULL,
    CONSTRAINT [PK_anomalie_presenze_operai] PRIMARY KEY ([Id])
)
GO

CREATE TABLE [dbo].[indennita] (
    [id] int IDENTITY(1,1) NOT NULL,
    [descrizione] nvarchar(100) NULL,
    [importo] decimal(10,2) NOT NULL DEFAULT (0),
    [attivo] bit NOT NULL DEFAULT (1),
    CONSTRAINT [PK_indennita] PRIMARY KEY ([id])
)
GO

-- matricola_capoturno: '-1' when no shift leader is given, so it has no key.
CREATE TABLE [dbo].[indennita_assegnate] (
    [id] int IDENTITY(1,1) NOT NULL,
    [data] datetime NOT NULL,
    [data_inserimento] datetime NULL,
    [id_indennita] int NOT NULL,
    [matricola_operaio] nvarchar(10) NOT NULL,
    [matricola_capoturno] nvarchar(10) NULL,
    [numero_indennita] decimal(5,2) NOT NULL DEFAULT (1),
    [note] nvarchar(255) NULL,
    CONSTRAINT [PK_indennita_assegnate] PRIMARY KEY ([id])
)
GO

-- Users of the log-in and of the EVNODOR forms; password = SHA-1, 40 uppercase hex characters.
CREATE TABLE [dbo].[utenti] (
    [id] int IDENTITY(1,1) NOT NULL,
    [utente] nvarchar(50) NOT NULL,
    [password] nvarchar(64) NOT NULL,
    [responsabile_produzione] bit NOT NULL DEFAULT (0),
    [responsabile_personale] bit NOT NULL DEFAULT (0),
    [cognome] nvarchar(50) NULL,
    [nome] nvarchar(50) NULL,
    CONSTRAINT [PK_utenti] PRIMARY KEY ([id])
)
GO

-- Users of the shift-leader application (frmUtenti); password = utility.md5Hash.
CREATE TABLE [dbo].[permessi] (
    [id] int NOT NULL,
    [nominativo] nvarchar(100) NULL,
    [password] nvarchar(64) NULL,
    [inserimento_dati] bit NOT NULL DEFAULT (0),
    [reportistica] bit NOT NULL DEFAULT (0),
    [gestione_elenchi] bit NOT NULL DEFAULT (0),
    [revisione_dati] bit NOT NULL DEFAULT (0),
    [amministratore] bit NOT NULL DEFAULT (0),
    [capoturno] nvarchar(10) NULL,
    CONSTRAINT [PK_permessi] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[BloccoInserimento] (
    [giorno] datetime NOT NULL,
    [turno] int NOT NULL,
    [capoturno] nvarchar(10) NOT NULL,
    CONSTRAINT [PK_BloccoInserimento] PRIMARY KEY ([giorno], [turno], [capoturno])
)
GO

-- Production figures, planning, settings ---------------------------------------------------------

CREATE TABLE [dbo].[avanzamento_galleria] (
    [Id] int IDENTITY(1,1) NOT NULL,
    [Dal] datetime NULL,
    [Al] datetime NULL,
    [FK_Cantiere] int NULL,
    [Metri] float NULL,
    CONSTRAINT [PK_avanzamento_galleria] PRIMARY KEY ([Id])
)
GO

CREATE TABLE [dbo].[metri_esplorazione] (
    [Id] int IDENTITY(1,1) NOT NULL,
    [Data] datetime NOT NULL,
    [Turno] int NOT NULL,
    [Metri] float NOT NULL,
    CONSTRAINT [PK_metri_esplorazione] PRIMARY KEY ([Id])
)
GO

CREATE TABLE [dbo].[sondaggi] (
    [id] int IDENTITY(1,1) NOT NULL,
    [cantiere] int NOT NULL,
    [nome] nvarchar(200) NULL,
    [inizio_foro] datetime NOT NULL,
    [fine_foro] datetime NULL,
    [metri] float NULL,
    [turni] float NULL,
    CONSTRAINT [PK_sondaggi] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[trasportato] (
    [id] int NOT NULL,
    [giorno] datetime NOT NULL,
    [prod_nord] float NULL,
    [trasp_nord] float NULL,
    [stock_nord] float NULL,
    [prod_estsud] float NULL,
    [trasp_estsud] float NULL,
    [stock_estsud] float NULL,
    [prod_sud] float NULL,
    [trasp_sud] float NULL,
    [stock_sud] float NULL,
    [prod_estnord] float NULL,
    [trasp_estnord] float NULL,
    [stock_estnord] float NULL,
    [fisso] bit NOT NULL DEFAULT (0),
    CONSTRAINT [PK_trasportato] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[cernita] (
    [id] int NOT NULL,
    [data] datetime NOT NULL,
    [produzione] float NULL,
    [sterile] float NULL,
    [perdita] float NULL,
    CONSTRAINT [PK_cernita] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[budget] (
    [mese] int NOT NULL,
    [anno] int NOT NULL,
    [prod_talco] float NOT NULL DEFAULT (0),
    [prod_tous_venent] float NOT NULL DEFAULT (0),
    [ripiena_nord] float NOT NULL DEFAULT (0),
    [ripiena_sud] float NOT NULL DEFAULT (0),
    CONSTRAINT [PK_budget] PRIMARY KEY ([anno], [mese])
)
GO

-- mese -1 is the row of the whole year.
CREATE TABLE [dbo].[obbiettivi_KPI] (
    [anno] int NOT NULL,
    [mese] int NOT NULL,
    [estrazione_talco] float NOT NULL DEFAULT (0),
    [tous_venent] float NOT NULL DEFAULT (0),
    [sterile_tous_venent] float NOT NULL DEFAULT (0),
    [sotto_talco_totale] float NOT NULL DEFAULT (0),
    [nord_totale] float NOT NULL DEFAULT (0),
    [ripiena] float NOT NULL DEFAULT (0),
    [scavo] float NOT NULL DEFAULT (0),
    [bianco_totale] float NOT NULL DEFAULT (0),
    [produttivita_ut_talco_sottoTalco] float NOT NULL DEFAULT (0),
    [produttivita_ut_talco_sottoCemento] float NOT NULL DEFAULT (0),
    [produttivita_ut_rampe] float NOT NULL DEFAULT (0),
    [produttivita_ut_ripiena] float NOT NULL DEFAULT (0),
    CONSTRAINT [PK_obbiettivi_KPI] PRIMARY KEY ([anno], [mese])
)
GO

CREATE TABLE [dbo].[giorni_lavorativi] (
    [data] datetime NOT NULL,
    [lavorativo] bit NOT NULL DEFAULT (1),
    CONSTRAINT [PK_giorni_lavorativi] PRIMARY KEY ([data])
)
GO

CREATE TABLE [dbo].[consumi_gasolio] (
    [id] int NOT NULL,
    [data_da] datetime NOT NULL,
    [data_a] datetime NOT NULL,
    [litri] float NOT NULL DEFAULT (0),
    CONSTRAINT [PK_consumi_gasolio] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[consumi_gasolio_giornalieri] (
    [id] int IDENTITY(1,1) NOT NULL,
    [data] datetime NOT NULL,
    [lavoro] int NULL,
    [cantiere] int NULL,
    [litri] float NULL,
    CONSTRAINT [PK_consumi_gasolio_giornalieri] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[consumi_materiali_giornalieri] (
    [id] int IDENTITY(1,1) NOT NULL,
    [data] datetime NOT NULL,
    [materiale] int NULL,
    [lavoro] int NULL,
    [cantiere] int NULL,
    [quantita] float NULL,
    CONSTRAINT [PK_consumi_materiali_giornalieri] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[consumi_mensili] (
    [id] int NOT NULL,
    [materiale] int NOT NULL,
    [data_inizio] datetime NOT NULL,
    [data_fine] datetime NOT NULL,
    [quantita] float NULL,
    CONSTRAINT [PK_consumi_mensili] PRIMARY KEY ([id])
)
GO

-- coefficiente: share of grey talc in percent (80 by default).
CREATE TABLE [dbo].[setup] (
    [id] int NOT NULL,
    [coefficiente] float NULL,
    CONSTRAINT [PK_setup] PRIMARY KEY ([id])
)
GO

-- One row, id 1 (02_data.sql).
CREATE TABLE [dbo].[impostazioni_gasolio] (
    [id] int NOT NULL,
    [max_scavo1] float NOT NULL DEFAULT (0),
    [max_ripiena1] float NOT NULL DEFAULT (0),
    [min_scavo1] float NOT NULL DEFAULT (0),
    [min_scavo2] float NOT NULL DEFAULT (0),
    [min_ripiena1] float NOT NULL DEFAULT (0),
    [min_ripiena2] float NOT NULL DEFAULT (0),
    [perc_produzione] float NOT NULL DEFAULT (0),
    [perc_scavo1] float NOT NULL DEFAULT (0),
    [perc_scavo2] float NOT NULL DEFAULT (0),
    [perc_ripiena1] float NOT NULL DEFAULT (0),
    [perc_ripiena2] float NOT NULL DEFAULT (0),
    CONSTRAINT [PK_impostazioni_gasolio] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[logErrori] (
    [id] int IDENTITY(1,1) NOT NULL,
    [data] datetime NOT NULL,
    [modulo] nvarchar(100) NULL,
    [messaggio] nvarchar(4000) NULL,
    CONSTRAINT [PK_logErrori] PRIMARY KEY ([id])
)
GO

-- Workshop ---------------------------------------------------------------------------------------

CREATE TABLE [dbo].[posti_intervento_officina] (
    [id] int NOT NULL,
    [descrizione] nvarchar(100) NULL,
    [attivo] bit NOT NULL DEFAULT (1),
    CONSTRAINT [PK_posti_intervento_officina] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[reparti_officina] (
    [id] int NOT NULL,
    [descrizione] nvarchar(100) NULL,
    [attivo] bit NOT NULL DEFAULT (1),
    CONSTRAINT [PK_reparti_officina] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[sistemi_officina] (
    [id] int NOT NULL,
    [descrizione] nvarchar(100) NULL,
    [attivo] bit NOT NULL DEFAULT (1),
    CONSTRAINT [PK_sistemi_officina] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[tipi_intervento_officina] (
    [id] int NOT NULL,
    [descrizione] nvarchar(100) NULL,
    [attivo] bit NOT NULL DEFAULT (1),
    CONSTRAINT [PK_tipi_intervento_officina] PRIMARY KEY ([id])
)
GO

-- scadenza: every how many km (up to 200000).
CREATE TABLE [dbo].[manutenzione_programmata] (
    [id] int NOT NULL,
    [descrizione] nvarchar(100) NULL,
    [scadenza] int NOT NULL DEFAULT (0),
    [attivo] bit NOT NULL DEFAULT (1),
    CONSTRAINT [PK_manutenzione_programmata] PRIMARY KEY ([id])
)
GO

CREATE TABLE [dbo].[descrizioni_letture_macchine] (
    [Id] int IDENTITY(1,1) NOT NULL,
    [FK_Macchina] int NOT NULL,
    [Descrizione] nvarchar(100) NULL,
    CONSTRAINT [PK_descrizioni_letture_macchine] PRIMARY KEY ([Id])
)
GO

CREATE TABLE [dbo].[letture_macchine] (
    [Id] int IDENTITY(1,1) NOT NULL,
    [FK_Descrizione] int NOT NULL,
    [Data] datetime NOT NULL,
    [Valore] float NULL,
    CONSTRAINT [PK_letture_macchine] PRIMARY KEY ([Id])
)
GO

-- Relations --------------------------------------------------------------------------------------

ALTER TABLE [dbo].[rapportino] ADD CONSTRAINT [FK_rapportino_turno] FOREIGN KEY ([turno]) REFERENCES [dbo].[turno] ([id])
ALTER TABLE [dbo].[rapportino] ADD CONSTRAINT [FK_rapportino_operaio] FOREIGN KEY ([capoturno]) REFERENCES [dbo].[operaio] ([matricola])
ALTER TABLE [dbo].[rapportino] ADD CONSTRAINT [FK_rapportino_cantiere] FOREIGN KEY ([cantiere]) REFERENCES [dbo].[cantiere] ([id])
ALTER TABLE [dbo].[rapportino] ADD CONSTRAINT [FK_rapportino_lavoro] FOREIGN KEY ([lavoro]) REFERENCES [dbo].[lavoro] ([id])
ALTER TABLE [dbo].[estrazione] ADD CONSTRAINT [FK_estrazione_rapportino] FOREIGN KEY ([rapportino]) REFERENCES [dbo].[rapportino] ([id])
ALTER TABLE [dbo].[estrazione] ADD CONSTRAINT [FK_estrazione_macchine] FOREIGN KEY ([pala]) REFERENCES [dbo].[macchine] ([id])
ALTER TABLE [dbo].[ripiena] ADD CONSTRAINT [FK_ripiena_rapportino] FOREIGN KEY ([rapportino]) REFERENCES [dbo].[rapportino] ([id])
ALTER TABLE [dbo].[ripiena] ADD CONSTRAINT [FK_ripiena_macchine] FOREIGN KEY ([mezzo]) REFERENCES [dbo].[macchine] ([id])
ALTER TABLE [dbo].[cdc_operai] ADD CONSTRAINT [FK_cdc_operai_rapportino] FOREIGN KEY ([rapportino]) REFERENCES [dbo].[rapportino] ([id])
ALTER TABLE [dbo].[cdc_operai] ADD CONSTRAINT [FK_cdc_operai_operaio] FOREIGN KEY ([matricola]) REFERENCES [dbo].[operaio] ([matricola])
ALTER TABLE [dbo].[utilizzo_esplosivo] ADD CONSTRAINT [FK_utilizzo_esplosivo_rapportino] FOREIGN KEY ([rapportino]) REFERENCES [dbo].[rapportino] ([id])
ALTER TABLE [dbo].[utilizzo_esplosivo] ADD CONSTRAINT [FK_utilizzo_esplosivo_esplosivo] FOREIGN KEY ([esplosivo]) REFERENCES [dbo].[esplosivo] ([id])
ALTER TABLE [dbo].[utilizzo_macchine] ADD CONSTRAINT [FK_utilizzo_macchine_rapportino] FOREIGN KEY ([rapportino]) REFERENCES [dbo].[rapportino] ([id])
ALTER TABLE [dbo].[utilizzo_macchine] ADD CONSTRAINT [FK_utilizzo_macchine_macchine] FOREIGN KEY ([macchina]) REFERENCES [dbo].[macchine] ([id])
ALTER TABLE [dbo].[utilizzo_macchine] ADD CONSTRAINT [FK_utilizzo_macchine_AttivitaMacchine] FOREIGN KEY ([FK_Attivita]) REFERENCES [dbo].[AttivitaMacchine] ([Id])
ALTER TABLE [dbo].[utilizzo_materiale] ADD CONSTRAINT [FK_utilizzo_materiale_rapportino] FOREIGN KEY ([rapportino]) REFERENCES [dbo].[rapportino] ([id])
ALTER TABLE [dbo].[utilizzo_materiale] ADD CONSTRAINT [FK_utilizzo_materiale_materiale] FOREIGN KEY ([materiale]) REFERENCES [dbo].[materiale] ([id])
ALTER TABLE [dbo].[utilizzo_materiale] ADD CONSTRAINT [FK_utilizzo_materiale_ripiena] FOREIGN KEY ([idRipiena]) REFERENCES [dbo].[ripiena] ([id])
ALTER TABLE [dbo].[attivita_rapportino] ADD CONSTRAINT [FK_attivita_rapportino_rapportino] FOREIGN KEY ([FK_Rapportino]) REFERENCES [dbo].[rapportino] ([id])
GO

ALTER TABLE [dbo].[cantiere] ADD CONSTRAINT [FK_cantiere_livelli] FOREIGN KEY ([livello]) REFERENCES [dbo].[livelli] ([id])
ALTER TABLE [dbo].[cantiere] ADD CONSTRAINT [FK_cantiere_subledger] FOREIGN KEY ([subledger]) REFERENCES [dbo].[subledger] ([id])
ALTER TABLE [dbo].[lavoro] ADD CONSTRAINT [FK_lavoro_cdc] FOREIGN KEY ([cdc]) REFERENCES [dbo].[cdc] ([id])
ALTER TABLE [dbo].[materiale] ADD CONSTRAINT [FK_materiale_categorie_materiale] FOREIGN KEY ([FK_Categoria]) REFERENCES [dbo].[categorie_materiale] ([Id])
ALTER TABLE [dbo].[MacchineAttivita] ADD CONSTRAINT [FK_MacchineAttivita_macchine] FOREIGN KEY ([FK_Macchina]) REFERENCES [dbo].[macchine] ([id])
ALTER TABLE [dbo].[MacchineAttivita] ADD CONSTRAINT [FK_MacchineAttivita_AttivitaMacchine] FOREIGN KEY ([FK_Attivita]) REFERENCES [dbo].[AttivitaMacchine] ([Id])
ALTER TABLE [dbo].[presenza] ADD CONSTRAINT [FK_presenza_operaio] FOREIGN KEY ([matricola]) REFERENCES [dbo].[operaio] ([matricola])
ALTER TABLE [dbo].[presenza] ADD CONSTRAINT [FK_presenza_stato_presenza] FOREIGN KEY ([stato]) REFERENCES [dbo].[stato_presenza] ([id_stato])
ALTER TABLE [dbo].[presenza] ADD CONSTRAINT [FK_presenza_turno] FOREIGN KEY ([turno]) REFERENCES [dbo].[turno] ([id])
ALTER TABLE [dbo].[metri_esplorazione] ADD CONSTRAINT [FK_metri_esplorazione_turno] FOREIGN KEY ([Turno]) REFERENCES [dbo].[turno] ([id])
ALTER TABLE [dbo].[anomalie_presenze_operai] ADD CONSTRAINT [FK_anomalie_presenze_operai_anomalie_presenze] FOREIGN KEY ([FK_Anomalia]) REFERENCES [dbo].[anomalie_presenze] ([Id])
ALTER TABLE [dbo].[anomalie_presenze_operai] ADD CONSTRAINT [FK_anomalie_presenze_operai_anomalie_presenze_operai] FOREIGN KEY ([FK_Operaio]) REFERENCES [dbo].[operaio] ([matricola])
ALTER TABLE [dbo].[anomalie_presenze_operai] ADD CONSTRAINT [FK_anomalie_presenze_operai_operaio] FOREIGN KEY ([FK_Capoturno]) REFERENCES [dbo].[operaio] ([matricola])
ALTER TABLE [dbo].[indennita_assegnate] ADD CONSTRAINT [FK_indennita_assegnate_indennita] FOREIGN KEY ([id_indennita]) REFERENCES [dbo].[indennita] ([id])
ALTER TABLE [dbo].[indennita_assegnate] ADD CONSTRAINT [FK_indennita_assegnate_operaio] FOREIGN KEY ([matricola_operaio]) REFERENCES [dbo].[operaio] ([matricola])
GO

ALTER TABLE [dbo].[avanzamento_galleria] ADD CONSTRAINT [FK_avanzamento_galleria_cantiere] FOREIGN KEY ([FK_Cantiere]) REFERENCES [dbo].[cantiere] ([id])
ALTER TABLE [dbo].[sondaggi] ADD CONSTRAINT [FK_sondaggi_cantiere] FOREIGN KEY ([cantiere]) REFERENCES [dbo].[cantiere] ([id])
ALTER TABLE [dbo].[consumi_mensili] ADD CONSTRAINT [FK_consumi_mensili_materiale] FOREIGN KEY ([materiale]) REFERENCES [dbo].[materiale] ([id])
ALTER TABLE [dbo].[descrizioni_letture_macchine] ADD CONSTRAINT [FK_descrizioni_letture_macchine_macchine] FOREIGN KEY ([FK_Macchina]) REFERENCES [dbo].[macchine] ([id])
ALTER TABLE [dbo].[letture_macchine] ADD CONSTRAINT [FK_letture_macchine_descrizioni_letture_macchine] FOREIGN KEY ([FK_Descrizione]) REFERENCES [dbo].[descrizioni_letture_macchine] ([Id])
GO
