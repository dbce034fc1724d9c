-- Schema of the handheld database (database/telriliopda.ppz.default, copied to telriliopda.mdb on
-- first run). frmPDASetup fills these tables from the desktop database through the PR_/PD_/PA_
-- functions of clsSQL and reads draft and leagueteam back.
--
-- Every table starts with the handheld's record columns, which the desktop writes as constants:
-- Status 0, Dirty -1 (Jet's True), Secret 0, and UniqueID and Category as noted per table. UniqueID
-- is 0 on every totals and draft row, so it is no key here.
-- The other columns keep the desktop's names and types, except that the handheld's names are at
-- most 15 characters long (leaDraftPositio, leaDraftSequenc).

-- UniqueID = player_id; Category 0 QB, 1 RB, 2 WR, 3 TE, 4 K, 5 defensive players. The stat
-- columns are the coming season's projections.
CREATE TABLE player (
    Status           INTEGER NOT NULL DEFAULT 0,
    Dirty            INTEGER NOT NULL DEFAULT 0,
    Secret           INTEGER NOT NULL DEFAULT 0,
    UniqueID         INTEGER NOT NULL,
    Category         INTEGER NOT NULL DEFAULT 0,
    search_name      TEXT,
    last_name        TEXT,
    first_name       TEXT,
    player_position  TEXT,
    alias            TEXT,
    PASSATT          DOUBLE DEFAULT 0,
    PASSCOMP         DOUBLE DEFAULT 0,
    PASSYDS          DOUBLE DEFAULT 0,
    PASSTD           DOUBLE DEFAULT 0,
    RUSHATT          DOUBLE DEFAULT 0,
    RUSHYDS          DOUBLE DEFAULT 0,
    RUSHTD           DOUBLE DEFAULT 0,
    RECEPTION        DOUBLE DEFAULT 0,
    RECYDS           DOUBLE DEFAULT 0,
    RECTD            DOUBLE DEFAULT 0,
    FUMBLE           DOUBLE DEFAULT 0,
    INTERCEPTION_O   DOUBLE DEFAULT 0,
    TWOPTPASS        DOUBLE DEFAULT 0,
    TWOPTCONV        DOUBLE DEFAULT 0,
    FGATT            DOUBLE DEFAULT 0,
    FGMADE           DOUBLE DEFAULT 0,
    PATATT           DOUBLE DEFAULT 0,
    PATMADE          DOUBLE DEFAULT 0,
    DEFTOUCH         DOUBLE DEFAULT 0,
    TACKLES          DOUBLE DEFAULT 0,
    SACKS            DOUBLE DEFAULT 0,
    SAFETIES         DOUBLE DEFAULT 0,
    INTERCEPTION_D   DOUBLE DEFAULT 0,
    FORFUM           DOUBLE DEFAULT 0,
    RECFUM           DOUBLE DEFAULT 0,
    PUNTYDS          DOUBLE DEFAULT 0,
    KOYDS            DOUBLE DEFAULT 0,
    STTD             DOUBLE DEFAULT 0,
    ASSISTS          DOUBLE DEFAULT 0
);

-- UniqueID = team_id, Category 5; the stat columns are the team defense's projections.
CREATE TABLE team (
    Status        INTEGER NOT NULL DEFAULT 0,
    Dirty         INTEGER NOT NULL DEFAULT 0,
    Secret        INTEGER NOT NULL DEFAULT 0,
    Category      INTEGER NOT NULL DEFAULT 5,
    UniqueID      INTEGER NOT NULL,
    alias         TEXT,
    name          TEXT,
    city          TEXT,
    PTSALL        DOUBLE DEFAULT 0,
    TOTYDS        DOUBLE DEFAULT 0,
    RUSHYDS       DOUBLE DEFAULT 0,
    PASSYDS       DOUBLE DEFAULT 0,
    DEFTOUCH      DOUBLE DEFAULT 0,
    TACKLES       DOUBLE DEFAULT 0,
    SACKS         DOUBLE DEFAULT 0,
    SAFETIES      DOUBLE DEFAULT 0,
    INTERCEPTION  DOUBLE DEFAULT 0,
    FORFUM        DOUBLE DEFAULT 0,
    RECFUM        DOUBLE DEFAULT 0,
    PUNTYDS       DOUBLE DEFAULT 0,
    KOYDS         DOUBLE DEFAULT 0,
    STTD          DOUBLE DEFAULT 0,
    ASSISTS       DOUBLE DEFAULT 0
);

-- The desktop's totals of one league; Category as for player (5 for team defenses).
CREATE TABLE totals (
    Status        INTEGER NOT NULL DEFAULT 0,
    UniqueID      INTEGER NOT NULL DEFAULT 0,
    Dirty         INTEGER NOT NULL DEFAULT 0,
    Secret        INTEGER NOT NULL DEFAULT 0,
    Category      INTEGER NOT NULL DEFAULT 0,
    totLeagueID   INTEGER NOT NULL,
    totPlayerID   INTEGER NOT NULL,
    totTeamID     INTEGER NOT NULL,
    totOverall    DOUBLE NOT NULL DEFAULT 0,
    totType       TEXT NOT NULL DEFAULT 'P',
    totRankOrder  INTEGER
);

-- The league's picks (not the mock ones). Written on the handheld during a draft and copied back
-- to the desktop's draft table.
CREATE TABLE draft (
    Status       INTEGER NOT NULL DEFAULT 0,
    UniqueID     INTEGER NOT NULL DEFAULT 0,
    Category     INTEGER NOT NULL DEFAULT 0,
    Dirty        INTEGER NOT NULL DEFAULT 0,
    Secret       INTEGER NOT NULL DEFAULT 0,
    dftLeagueID  INTEGER NOT NULL,
    dftTeamID    INTEGER NOT NULL,
    dftPlayerID  INTEGER NOT NULL,
    dftRound     INTEGER NOT NULL DEFAULT 0,
    dftType      TEXT NOT NULL DEFAULT 'P',
    dftMock      TEXT NOT NULL DEFAULT 'N',
    dftDrafted   TEXT NOT NULL DEFAULT 'D'
);

-- One row per team of the league and draft order row: the league's settings, the team and its
-- place in the order, joined. UniqueID = teaID, Category = leaLeagueID. The desktop reads back
-- leaRoundsComp, leaDraftSequenc and leaDraftPositio.
CREATE TABLE leagueteam (
    Status           INTEGER NOT NULL DEFAULT 0,
    Dirty            INTEGER NOT NULL DEFAULT 0,
    Secret           INTEGER NOT NULL DEFAULT 0,
    UniqueID         INTEGER NOT NULL,
    Category         INTEGER NOT NULL,
    leaCode          TEXT,
    leaName          TEXT,
    leaInDraft       TEXT,
    leaRoundsComp    INTEGER DEFAULT 0,
    leaDraftPositio  INTEGER DEFAULT 0,
    leaDraftStatus   TEXT,
    leaDraftSequenc  TEXT,
    leaCommissioner  TEXT,
    leaNumTeams      INTEGER,
    -- TEXT, not DATETIME: the desktop writes whatever its date values print as.
    leaDraftDay      TEXT,
    leaDraftTimeLmt  TEXT,
    leaFeesPerTeam   DOUBLE,
    leaRounds        INTEGER,
    leaStartQB       INTEGER,
    leaStartRB       INTEGER,
    leaStartWR       INTEGER,
    leaStartTE       INTEGER,
    leaStartPK       INTEGER,
    leaStartDEF      INTEGER,
    leaStartDL       INTEGER,
    leaStartLB       INTEGER,
    leaStartDB       INTEGER,
    leaOffTotal      INTEGER,
    leaDefTotal      INTEGER,
    leaTotalQB       INTEGER,
    leaTotalRB       INTEGER,
    leaTotalWR       INTEGER,
    leaTotalTE       INTEGER,
    leaTotalPK       INTEGER,
    leaTotalDEF      INTEGER,
    leaTotalDL       INTEGER,
    leaTotalLB       INTEGER,
    leaTotalDB       INTEGER,
    leaTotalOffFlag  TEXT,
    leaTotalDefFlag  TEXT,
    leaTeamDefFlag   TEXT,
    leaSnake         TEXT,
    teaLeagueID      INTEGER,
    teaName          TEXT,
    teaOwner         TEXT,
    teaPhone         TEXT,
    teaEmail         TEXT,
    teaFeePaid       DOUBLE,
    teaStillOwe      DOUBLE,
    dftLeagueID      INTEGER,
    dftTeamID        INTEGER,
    dftType          TEXT,
    dftOrder         INTEGER,
    dftIsCommitted   TEXT
);
