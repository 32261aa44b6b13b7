-- CEAMTF_CONFIG: configuration database of the channel-configuration module.
-- Plain T-SQL; every statement is followed by a GO line. No data rows.

-- Groups (shared with the user-group library)
CREATE TABLE Gruppi (
    GR_ID     smallint PRIMARY KEY,
    GR_Nome   varchar(50),
    GR_Attivo bit
)
GO

-- Inputs (channels)
CREATE TABLE ConfCanali (
    CC_ID                  varchar(20) PRIMARY KEY,
    CC_Abilitato           bit,
    CC_NomeIngresso        varchar(50),
    CC_TipoIngresso        tinyint,
    CC_Dispositivo         varchar(100),
    CC_TipoCom             tinyint,
    CC_NodoIp              varchar(15),
    CC_Porta               int,
    CC_Indirizzo           int,
    CC_NodoSeriale         int,
    CC_UnitaMisura         varchar(10),
    CC_TempoCampionamento  int,
    CC_DataLogger          bit,
    CC_TempoDownload       int,
    CC_Timeout             int,
    CC_Retry               tinyint,
    CC_ScalaA              real,
    CC_ScalaB              real,
    CC_Decimali            tinyint,
    CC_Allarme1            tinyint,
    CC_Sp1                 real,
    CC_Ritardo1            int,
    CC_Criticita1          smallint,
    CC_Attivita11          tinyint,
    CC_Uscita11            varchar(20),
    CC_Attivita12          tinyint,
    CC_Uscita12            varchar(20),
    CC_Allarme2            tinyint,
    CC_Sp2                 real,
    CC_Ritardo2            int,
    CC_Criticita2          smallint,
    CC_Attivita21          tinyint,
    CC_Uscita21            varchar(20),
    CC_Attivita22          tinyint,
    CC_Uscita22            varchar(20),
    CC_Allarme3            tinyint,
    CC_Sp3                 real,
    CC_Ritardo3            int,
    CC_Criticita3          smallint,
    CC_Attivita31          tinyint,
    CC_Uscita31            varchar(20),
    CC_Attivita32          tinyint,
    CC_Uscita32            varchar(20),
    CC_Allarme4            tinyint,
    CC_Sp4                 real,
    CC_Ritardo4            int,
    CC_Criticita4          smallint,
    CC_Attivita41          tinyint,
    CC_Uscita41            varchar(20),
    CC_Attivita42          tinyint,
    CC_Uscita42            varchar(20),
    CC_Ritardo5            int,
    CC_Criticita5          smallint,
    CC_Attivita51          tinyint,
    CC_Uscita51            varchar(20),
    CC_Attivita52          tinyint,
    CC_Uscita52            varchar(20),
    CC_Immagine            varchar(100),
    CC_Procedura           varchar(100),
    CC_Varie               varchar(100),
    CC_Formula             varchar(255),
    CC_Sorgente            varchar(20),
    CC_AbilitaManutenzione bit,
    CC_AbilitaCalibrazione bit,
    CC_MailManut           bit,
    CC_SmsManut            bit,
    CC_PrimaNotificaManut  smallint,
    CC_OgniNotificaManut   smallint,
    CC_MTBM                int,
    CC_InManutenzione      bit,
    CC_InCalibrazione      bit,
    CC_WebCam1_State       tinyint,
    CC_WebCam1_Device      varchar(500),
    CC_WebCam1_ImageUri    varchar(500),
    CC_WebCam1_Rate        int,
    CC_WebCam1_AbCred      bit,
    CC_WebCam1_UserName    varchar(100),
    CC_WebCam1_Password    varchar(max),
    CC_WebCam1_Domain      varchar(100),
    CC_WebCam2_State       tinyint,
    CC_WebCam2_Device      varchar(500),
    CC_WebCam2_ImageUri    varchar(500),
    CC_WebCam2_Rate        int,
    CC_WebCam2_AbCred      bit,
    CC_WebCam2_UserName    varchar(100),
    CC_WebCam2_Password    varchar(max),
    CC_WebCam2_Domain      varchar(100)
)
GO

CREATE TABLE CanaliGruppi (
    CG_Canale varchar(20),
    CG_Gruppo smallint
)
GO

CREATE TABLE Etichette (
    ET_Ingresso         varchar(20),
    ET_Nome             varchar(20),
    ET_PrimoOperatore   tinyint,
    ET_PrimoValore      real,
    ET_SecondoOperatore tinyint,
    ET_SecondoValore    real
)
GO

-- Outputs
CREATE TABLE ConfUscite (
    CU_ID                  varchar(20) PRIMARY KEY,
    CU_Abilitato           bit,
    CU_NomeUscita          varchar(50),
    CU_Dispositivo         varchar(100),
    CU_TipoCom             tinyint,
    CU_NodoIp              varchar(15),
    CU_Porta               int,
    CU_Indirizzo           int,
    CU_NodoSeriale         int,
    CU_Timeout             int,
    CU_Retry               tinyint,
    CU_TempoRipetizione    int,
    CU_MailFall            bit,
    CU_SmsFall             bit,
    CU_AbilitaManutenzione bit,
    CU_AbilitaCalibrazione bit,
    CU_MailManut           bit,
    CU_SmsManut            bit,
    CU_PrimaNotificaManut  smallint,
    CU_OgniNotificaManut   smallint,
    CU_MTBM                int,
    CU_InManutenzione      bit,
    CU_InCalibrazione      bit
)
GO

CREATE TABLE UsciteGruppi (
    IG_Uscita varchar(20),
    IG_Gruppo smallint
)
GO

-- Trend pages, serial ports, alarm criticalities, devices
CREATE TABLE ConfVisualizza (
    CV_Descrizione    varchar(50) PRIMARY KEY,
    CV_LimiteAlto     real,
    CV_LimiteBasso    real,
    CV_Ingresso1      varchar(20),
    CV_Colore1        int,
    CV_Ingresso2      varchar(20),
    CV_Colore2        int,
    CV_Ingresso3      varchar(20),
    CV_Colore3        int,
    CV_Allarme1Ing    varchar(20),
    CV_Allarme1Index  tinyint,
    CV_Allarme1Colore int,
    CV_VisRT1         bit,
    CV_Allarme2Ing    varchar(20),
    CV_Allarme2Index  tinyint,
    CV_Allarme2Colore int,
    CV_VisRT2         bit,
    CV_Allarme3Ing    varchar(20),
    CV_Allarme3Index  tinyint,
    CV_Allarme3Colore int,
    CV_VisRT3         bit,
    CV_Allarme4Ing    varchar(20),
    CV_Allarme4Index  tinyint,
    CV_Allarme4Colore int,
    CV_VisRT4         bit,
    CV_Aggiornamento  int,
    CV_Zoom           int
)
GO

CREATE TABLE ConfSeriali (
    CS_ID       int PRIMARY KEY,
    CS_BaudRate int,
    CS_DataBit  tinyint,
    CS_Parity   tinyint,
    CS_BitStop  real
)
GO

CREATE TABLE CriticitaAllarmi (
    CA_ID         smallint PRIMARY KEY,
    CA_Nome       varchar(20),
    CA_Invio      tinyint,
    CA_TipoRipeti tinyint,
    CA_MinRipeti  smallint,
    CA_Accetta    tinyint,
    CA_NotaAcc    bit
)
GO

CREATE TABLE ListaDispositivi (
    SD_ID     varchar(50) PRIMARY KEY,
    SD_Nome   varchar(100),
    SD_Driver varchar(100)
)
GO

-- Pending database actions on renamed/deleted inputs and outputs
CREATE TABLE GestioneDB (
    GD_ID               int IDENTITY(1,1) PRIMARY KEY,
    GD_IDIngresso       varchar(20) NOT NULL,
    GD_IDIngressoCambia varchar(20) NOT NULL DEFAULT '',
    GD_Azione           tinyint
)
GO

-- Runtime tables (only the columns this module reads or rewrites)
CREATE TABLE RiepilogoIngressi (
    RI_ID      varchar(20) PRIMARY KEY,
    RI_Valore  real,
    RI_Allarme int,
    RI_Com     bit,
    RI_Data    datetime
)
GO

CREATE TABLE StoricoAllarmi (
    SA_IDIngresso varchar(20)
)
GO

CREATE TABLE AllarmiAttivi (
    AA_IDIngresso varchar(20)
)
GO

CREATE TABLE TempAllarmi (
    TA_IDIng varchar(20)
)
GO

CREATE TABLE RipetizioneAllarmi (
    RA_Ingresso varchar(20)
)
GO

-- Maintenance (SN_/IM_/NM_/SM_TipoSonda: 0 input, 1 output)
CREATE TABLE InterventiManutenzione (
    IM_ID        varchar(20),
    IM_TipoSonda tinyint
)
GO

CREATE TABLE NotificaManutenzione (
    NM_ID        varchar(20),
    NM_TipoSonda tinyint
)
GO

CREATE TABLE ScadenzeManutenzione (
    SM_ID        varchar(20),
    SM_TipoSonda tinyint
)
GO

CREATE TABLE StatoManutenzione (
    SN_Tempo     datetime,
    SN_TipoSonda tinyint,
    SN_ID        varchar(20),
    SN_Campo     int,
    SN_Valore    bit,
    SN_Utente    smallint
)
GO

-- Stored procedures: one row per call, parameter names as sent by the callers

CREATE PROCEDURE INSERT_CONFCANALI
    @ID                  varchar(20),
    @Abilita             bit,
    @NomeIngresso        varchar(50),
    @TipoIngresso        tinyint,
    @Dispositivo         varchar(100),
    @TipoCom             tinyint,
    @NodoIp              varchar(15),
    @Porta               int,
    @Indirizzo           int,
    @NodoSeriale         int,
    @UnitaMisura         varchar(10),
    @TempoCampionamento  int,
    @DataLogger          bit,
    @TempoDownload       int,
    @TimeOut             int,
    @Retry               tinyint,
    @ScalaA              real,
    @ScalaB              real,
    @Decimali            tinyint,
    @Allarme1            tinyint,
    @SetPoint1           real,
    @Ritardo1            int,
    @Criticita1          smallint,
    @Attivita11          tinyint,
    @Uscita11            varchar(20),
    @Attivita12          tinyint,
    @Uscita12            varchar(20),
    @Allarme2            tinyint,
    @SetPoint2           real,
    @Ritardo2            int,
    @Criticita2          smallint,
    @Attivita21          tinyint,
    @Uscita21            varchar(20),
    @Attivita22          tinyint,
    @Uscita22            varchar(20),
    @Allarme3            tinyint,
    @SetPoint3           real,
    @Ritardo3            int,
    @Criticita3          smallint,
    @Attivita31          tinyint,
    @Uscita31            varchar(20),
    @Attivita32          tinyint,
    @Uscita32            varchar(20),
    @Allarme4            tinyint,
    @SetPoint4           real,
    @Ritardo4            int,
    @Criticita4          smallint,
    @Attivita41          tinyint,
    @Uscita41            varchar(20),
    @Attivita42          tinyint,
    @Uscita42            varchar(20),
    @Ritardo5            int,
    @Criticita5          smallint,
    @Attivita51          tinyint,
    @Uscita51            varchar(20),
    @Attivita52          tinyint,
    @Uscita52            varchar(20),
    @Immagine            varchar(100),
    @Procedura           varchar(100),
    @Varie               varchar(100),
    @Formula             varchar(255),
    @Sorgente            varchar(20),
    @AbilitaManutenzione bit,
    @AbilitaCalibrazione bit,
    @MailManut           bit,
    @SmsManut            bit,
    @PrimaNotificaManut  smallint,
    @OgniNotificaManut   smallint,
    @MTBM                int,
    @InManutenzione      bit,
    @InCalibrazione      bit,
    @WebCam1State        tinyint,
    @WebCam1Device       varchar(500),
    @WebCam1ImageUri     varchar(500),
    @WebCam1Rate         int,
    @WebCam1AbCred       bit,
    @WebCam1UserName     varchar(100),
    @WebCam1Password     varchar(max),
    @WebCam1Domain       varchar(100),
    @WebCam2State        tinyint,
    @WebCam2Device       varchar(500),
    @WebCam2ImageUri     varchar(500),
    @WebCam2Rate         int,
    @WebCam2AbCred       bit,
    @WebCam2UserName     varchar(100),
    @WebCam2Password     varchar(max),
    @WebCam2Domain       varchar(100)
AS
INSERT INTO ConfCanali (
    CC_ID, CC_Abilitato, CC_NomeIngresso, CC_TipoIngresso, CC_Dispositivo, CC_TipoCom, CC_NodoIp,
    CC_Porta, CC_Indirizzo, CC_NodoSeriale, CC_UnitaMisura, CC_TempoCampionamento, CC_DataLogger,
    CC_TempoDownload, CC_Timeout, CC_Retry, CC_ScalaA, CC_ScalaB, CC_Decimali, CC_Allarme1, CC_Sp1,
    CC_Ritardo1, CC_Criticita1, CC_Attivita11, CC_Uscita11, CC_Attivita12, CC_Uscita12, CC_Allarme2,
    CC_Sp2, CC_Ritardo2, CC_Criticita2, CC_Attivita21, CC_Uscita21, CC_Attivita22, CC_Uscita22,
    CC_Allarme3, CC_Sp3, CC_Ritardo3, CC_Criticita3, CC_Attivita31, CC_Uscita31, CC_Attivita32,
    CC_Uscita32, CC_Allarme4, CC_Sp4, CC_Ritardo4, CC_Criticita4, CC_Attivita41, CC_Uscita41,
    CC_Attivita42, CC_Uscita42, CC_Ritardo5, CC_Criticita5, CC_Attivita51, CC_Uscita51,
    CC_Attivita52, CC_Uscita52, CC_Immagine, CC_Procedura, CC_Varie, CC_Formula, CC_Sorgente,
    CC_AbilitaManutenzione, CC_AbilitaCalibrazione, CC_MailManut, CC_SmsManut,
    CC_PrimaNotificaManut, CC_OgniNotificaManut, CC_MTBM, CC_InManutenzione, CC_InCalibrazione,
    CC_WebCam1_State, CC_WebCam1_Device, CC_WebCam1_ImageUri, CC_WebCam1_Rate, CC_WebCam1_AbCred,
    CC_WebCam1_UserName, CC_WebCam1_Password, CC_WebCam1_Domain, CC_WebCam2_State,
    CC_WebCam2_Device, CC_WebCam2_ImageUri, CC_WebCam2_Rate, CC_WebCam2_AbCred, CC_WebCam2_UserName,
    CC_WebCam2_Password, CC_WebCam2_Domain
) VALUES (
    @ID, @Abilita, @NomeIngresso, @TipoIngresso, @Dispositivo, @TipoCom, @NodoIp, @Porta,
    @Indirizzo, @NodoSeriale, @UnitaMisura, @TempoCampionamento, @DataLogger, @TempoDownload,
    @TimeOut, @Retry, @ScalaA, @ScalaB, @Decimali, @Allarme1, @SetPoint1, @Ritardo1, @Criticita1,
    @Attivita11, @Uscita11, @Attivita12, @Uscita12, @Allarme2, @SetPoint2, @Ritardo2, @Criticita2,
    @Attivita21, @Uscita21, @Attivita22, @Uscita22, @Allarme3, @SetPoint3, @Ritardo3, @Criticita3,
    @Attivita31, @Uscita31, @Attivita32, @Uscita32, @Allarme4, @SetPoint4, @Ritardo4, @Criticita4,
    @Attivita41, @Uscita41, @Attivita42, @Uscita42, @Ritardo5, @Criticita5, @Attivita51, @Uscita51,
    @Attivita52, @Uscita52, @Immagine, @Procedura, @Varie, @Formula, @Sorgente,
    @AbilitaManutenzione, @AbilitaCalibrazione, @MailManut, @SmsManut, @PrimaNotificaManut,
    @OgniNotificaManut, @MTBM, @InManutenzione, @InCalibrazione, @WebCam1State, @WebCam1Device,
    @WebCam1ImageUri, @WebCam1Rate, @WebCam1AbCred, @WebCam1UserName, @WebCam1Password,
    @WebCam1Domain, @WebCam2State, @WebCam2Device, @WebCam2ImageUri, @WebCam2Rate, @WebCam2AbCred,
    @WebCam2UserName, @WebCam2Password, @WebCam2Domain
)
GO

CREATE PROCEDURE INSERT_CANALIGRUPPI
    @Canale varchar(20),
    @Gruppo smallint
AS
INSERT INTO CanaliGruppi (
    CG_Canale, CG_Gruppo
) VALUES (
    @Canale, @Gruppo
)
GO

CREATE PROCEDURE INSERT_ETICHETTE
    @Ingresso   varchar(20),
    @Nome       varchar(20),
    @PrimoOp    tinyint,
    @PrimoVal   real,
    @SecondoOp  tinyint,
    @SecondoVal real
AS
INSERT INTO Etichette (
    ET_Ingresso, ET_Nome, ET_PrimoOperatore, ET_PrimoValore, ET_SecondoOperatore, ET_SecondoValore
) VALUES (
    @Ingresso, @Nome, @PrimoOp, @PrimoVal, @SecondoOp, @SecondoVal
)
GO

CREATE PROCEDURE INSERT_CONFUSCITE
    @ID                  varchar(20),
    @Abilita             bit,
    @NomeUscita          varchar(50),
    @Dispositivo         varchar(100),
    @TipoCom             tinyint,
    @NodoIp              varchar(15),
    @Porta               int,
    @Indirizzo           int,
    @NodoSeriale         int,
    @TimeOut             int,
    @Retry               tinyint,
    @TempoRipetizione    int,
    @MailFall            bit,
    @SmsFall             bit,
    @AbilitaManutenzione bit,
    @AbilitaCalibrazione bit,
    @MailManut           bit,
    @SmsManut            bit,
    @PrimaNotificaManut  smallint,
    @OgniNotificaManut   smallint,
    @MTBM                int,
    @InManutenzione      bit,
    @InCalibrazione      bit
AS
INSERT INTO ConfUscite (
    CU_ID, CU_Abilitato, CU_NomeUscita, CU_Dispositivo, CU_TipoCom, CU_NodoIp, CU_Porta,
    CU_Indirizzo, CU_NodoSeriale, CU_Timeout, CU_Retry, CU_TempoRipetizione, CU_MailFall,
    CU_SmsFall, CU_AbilitaManutenzione, CU_AbilitaCalibrazione, CU_MailManut, CU_SmsManut,
    CU_PrimaNotificaManut, CU_OgniNotificaManut, CU_MTBM, CU_InManutenzione, CU_InCalibrazione
) VALUES (
    @ID, @Abilita, @NomeUscita, @Dispositivo, @TipoCom, @NodoIp, @Porta, @Indirizzo, @NodoSeriale,
    @TimeOut, @Retry, @TempoRipetizione, @MailFall, @SmsFall, @AbilitaManutenzione,
    @AbilitaCalibrazione, @MailManut, @SmsManut, @PrimaNotificaManut, @OgniNotificaManut, @MTBM,
    @InManutenzione, @InCalibrazione
)
GO

CREATE PROCEDURE INSERT_USCITEGRUPPI
    @Uscita varchar(20),
    @Gruppo smallint
AS
INSERT INTO UsciteGruppi (
    IG_Uscita, IG_Gruppo
) VALUES (
    @Uscita, @Gruppo
)
GO

CREATE PROCEDURE INSERT_CONFVIS
    @Descrizione    varchar(50),
    @LimiteAlto     real,
    @LimiteBasso    real,
    @Ingresso1      varchar(20),
    @Colore1        int,
    @Ingresso2      varchar(20),
    @Colore2        int,
    @Ingresso3      varchar(20),
    @Colore3        int,
    @Allarme1Ing    varchar(20),
    @Allarme1Index  tinyint,
    @Allarme1Colore int,
    @VisRT1         bit,
    @Allarme2Ing    varchar(20),
    @Allarme2Index  tinyint,
    @Allarme2Colore int,
    @VisRT2         bit,
    @Allarme3Ing    varchar(20),
    @Allarme3Index  tinyint,
    @Allarme3Colore int,
    @VisRT3         bit,
    @Allarme4Ing    varchar(20),
    @Allarme4Index  tinyint,
    @Allarme4Colore int,
    @VisRT4         bit,
    @Aggiornamento  int,
    @Zoom           int
AS
INSERT INTO ConfVisualizza (
    CV_Descrizione, CV_LimiteAlto, CV_LimiteBasso, CV_Ingresso1, CV_Colore1, CV_Ingresso2,
    CV_Colore2, CV_Ingresso3, CV_Colore3, CV_Allarme1Ing, CV_Allarme1Index, CV_Allarme1Colore,
    CV_VisRT1, CV_Allarme2Ing, CV_Allarme2Index, CV_Allarme2Colore, CV_VisRT2, CV_Allarme3Ing,
    CV_Allarme3Index, CV_Allarme3Colore, CV_VisRT3, CV_Allarme4Ing, CV_Allarme4Index,
    CV_Allarme4Colore, CV_VisRT4, CV_Aggiornamento, CV_Zoom
) VALUES (
    @Descrizione, @LimiteAlto, @LimiteBasso, @Ingresso1, @Colore1, @Ingresso2, @Colore2, @Ingresso3,
    @Colore3, @Allarme1Ing, @Allarme1Index, @Allarme1Colore, @VisRT1, @Allarme2Ing, @Allarme2Index,
    @Allarme2Colore, @VisRT2, @Allarme3Ing, @Allarme3Index, @Allarme3Colore, @VisRT3, @Allarme4Ing,
    @Allarme4Index, @Allarme4Colore, @VisRT4, @Aggiornamento, @Zoom
)
GO

CREATE PROCEDURE INSERT_CONFSERIALI
    @ID       int,
    @BaudRate int,
    @DataBit  tinyint,
    @Parity   tinyint,
    @BitStop  real
AS
INSERT INTO ConfSeriali (
    CS_ID, CS_BaudRate, CS_DataBit, CS_Parity, CS_BitStop
) VALUES (
    @ID, @BaudRate, @DataBit, @Parity, @BitStop
)
GO

CREATE PROCEDURE INSERT_CRITICITAALLARMI
    @ID         smallint,
    @Nome       varchar(20),
    @Invio      tinyint,
    @TipoRipeti tinyint,
    @MinRipeti  smallint,
    @Accetta    tinyint,
    @NotaAcc    bit
AS
INSERT INTO CriticitaAllarmi (
    CA_ID, CA_Nome, CA_Invio, CA_TipoRipeti, CA_MinRipeti, CA_Accetta, CA_NotaAcc
) VALUES (
    @ID, @Nome, @Invio, @TipoRipeti, @MinRipeti, @Accetta, @NotaAcc
)
GO

CREATE PROCEDURE INSERT_GESTIONEDB
    @IDIngresso       varchar(20),
    @IDIngressoCambia varchar(20),
    @Azione           tinyint
AS
INSERT INTO GestioneDB (
    GD_IDIngresso, GD_IDIngressoCambia, GD_Azione
) VALUES (
    @IDIngresso, @IDIngressoCambia, @Azione
)
GO

CREATE PROCEDURE INSERT_STATOMANUTENZIONE
    @Tempo     varchar(20),
    @TipoSonda tinyint,
    @ID        varchar(20),
    @Campo     int,
    @Valore    bit,
    @Utente    smallint
AS
INSERT INTO StatoManutenzione (
    SN_Tempo, SN_TipoSonda, SN_ID, SN_Campo, SN_Valore, SN_Utente
) VALUES (
    @Tempo, @TipoSonda, @ID, @Campo, @Valore, @Utente
)
GO
