-- Schema of the desktop database (database/telrilio.ppz.default), as SQLite SQL.
--
-- Declared types decide the .NET type that Mono.Data.Sqlite returns:
--   INTEGER -> Int64, DOUBLE -> Double, TEXT -> String, DATETIME -> DateTime, BOOLEAN -> Boolean.
--   (REAL would come back as Single and INT as Int32, so neither is used.)
-- DATETIME values are stored as ISO text ('YYYY-MM-DD HH:MM:SS'); anything else in a DATETIME
-- column makes the reader throw FormatException.
--
-- Flags are one-letter TEXT, compared by the code as strings, never as booleans:
--   league.leaSnake, leaInDraft, leaDraftStatus, leaTeamDefFlag    'Y' / 'N'
--   league.leaTotalOffFlag                                         'T' (total) / 'S' (per position)
--   league.leaTotalDefFlag                                         'T' / 'S' / 'N' (team defense)
--   league.leaDraftSequence                                        'D' (snake going down) / 'U'
--   draft.dftType, totals.totType, team_player_draft.tpdType       'P' (player) / 'T' (team defense)
--   draft.dftMock, draftorder.dftIsCommitted, mockdraft.mockIsCommitted   'Y' / 'N'
--   draft.dftDrafted                                               'D' (drafted) / 'K' (keeper)
--   draftorder.dftType                                             'R' (real draft) / 'M' (mock)
--   mockdraft.mockType                                             'CPU' / 'USER'
-- The only boolean is game_team.is_home_team.
--
-- Team ids (team.team_id) and player ids (player.player_id) share the columns draft.dftPlayerID
-- and totals.totPlayerID, and several queries join them without the type, so the shipped data
-- keeps the two ranges apart (teams 1-99, players from 1001).

-- ---------------------------------------------------------------------------------------------
-- Database bookkeeping
-- ---------------------------------------------------------------------------------------------

CREATE TABLE dbversion (
    version         INTEGER NOT NULL,
    create_datetime DATETIME NOT NULL
);

-- Tables whose rows are the user's own; clsDatabase.XCheckDBUpdate copies them into a newer
-- shipped file before it replaces the current one.
CREATE TABLE reptables (
    rtName TEXT NOT NULL PRIMARY KEY
);

CREATE TABLE pcreg (
    regCode TEXT
);

-- ---------------------------------------------------------------------------------------------
-- The user's leagues
-- ---------------------------------------------------------------------------------------------

-- A new league is inserted with id, name and code only (clsSQL.A_NewLeague, id = MAX + 1), and
-- the code then reads the flags and counts without null checks, so they all have defaults.
CREATE TABLE league (
    leaLeagueID       INTEGER PRIMARY KEY,
    -- Jet compares text without case: logging in by code and the duplicate checks rely on it.
    leaName           TEXT NOT NULL COLLATE NOCASE,
    leaCode           TEXT NOT NULL COLLATE NOCASE,
    leaCommissioner   TEXT,
    leaNumTeams       INTEGER NOT NULL DEFAULT 0,
    -- 1899-12-31 is the code's "no date set" (frmLeagueSetup). DATETIME, because the code formats
    -- it as a Date. The handheld copy (clsSQL.PA_PDALeague) writes it unquoted, which is valid SQL
    -- only for a date without time, and a NULL there breaks the statement.
    leaDraftDay       DATETIME NOT NULL DEFAULT '1899-12-31 00:00:00',
    -- The time allowed per pick; only minutes and seconds are used. TEXT, so that the handheld copy
    -- quotes it; the code reads it with CDate. An empty value stops the draft clock with an
    -- exception, hence the default of two minutes.
    leaDraftTimeLmt   TEXT NOT NULL DEFAULT '1899-12-30 00:02:00',
    leaFeesPerTeam    DOUBLE NOT NULL DEFAULT 0,
    leaRounds         INTEGER NOT NULL DEFAULT 16,
    leaInDraft        TEXT NOT NULL DEFAULT 'N',
    leaRoundsComp     INTEGER NOT NULL DEFAULT 0,
    leaDraftPosition  INTEGER NOT NULL DEFAULT 0,
    leaDraftStatus    TEXT NOT NULL DEFAULT 'N',
    leaDraftSequence  TEXT NOT NULL DEFAULT 'U',
    leaSnake          TEXT NOT NULL DEFAULT 'Y',
    leaStartQB        INTEGER NOT NULL DEFAULT 1,
    leaStartRB        INTEGER NOT NULL DEFAULT 2,
    leaStartWR        INTEGER NOT NULL DEFAULT 2,
    leaStartTE        INTEGER NOT NULL DEFAULT 1,
    leaStartPK        INTEGER NOT NULL DEFAULT 1,
    leaStartDEF       INTEGER NOT NULL DEFAULT 1,
    leaStartDL        INTEGER NOT NULL DEFAULT 0,
    leaStartLB        INTEGER NOT NULL DEFAULT 0,
    leaStartDB        INTEGER NOT NULL DEFAULT 0,
    leaOffTotal       INTEGER NOT NULL DEFAULT 0,
    leaDefTotal       INTEGER NOT NULL DEFAULT 0,
    leaTotalQB        INTEGER NOT NULL DEFAULT 0,
    leaTotalRB        INTEGER NOT NULL DEFAULT 0,
    leaTotalWR        INTEGER NOT NULL DEFAULT 0,
    leaTotalTE        INTEGER NOT NULL DEFAULT 0,
    leaTotalPK        INTEGER NOT NULL DEFAULT 0,
    leaTotalDEF       INTEGER NOT NULL DEFAULT 1,
    leaTotalDL        INTEGER NOT NULL DEFAULT 0,
    leaTotalLB        INTEGER NOT NULL DEFAULT 0,
    leaTotalDB        INTEGER NOT NULL DEFAULT 0,
    leaTotalOffFlag   TEXT NOT NULL DEFAULT 'S',
    leaTotalDefFlag   TEXT NOT NULL DEFAULT 'N',
    leaTeamDefFlag    TEXT NOT NULL DEFAULT 'Y'
);

-- League setup writes the two dates as the program's culture prints them (for example
-- '01/15/2025 00:01:30' or '1/15/2025 12:01:30 AM'); a DATETIME column holding that cannot be read
-- back (FormatException). This puts such a month/day/year value back into ISO form.
CREATE TRIGGER league_dates_iso AFTER UPDATE OF leaDraftDay, leaDraftTimeLmt ON league
BEGIN
    -- A time on Jet's day zero prints as the time alone (CStr of 1899-12-30 00:01:30 is '00:01:30');
    -- Jet stores it as that day and time, so it gets the day back.
    UPDATE league SET leaDraftTimeLmt = '1899-12-30 ' || leaDraftTimeLmt
    WHERE leaLeagueID = NEW.leaLeagueID AND leaDraftTimeLmt NOT LIKE '%/%' AND leaDraftTimeLmt NOT LIKE '%-%';
    UPDATE league SET leaDraftDay =
        printf('%04d-%02d-%02d',
            substr(substr(leaDraftDay, instr(leaDraftDay, '/') + 1), instr(substr(leaDraftDay, instr(leaDraftDay, '/') + 1), '/') + 1, 4),
            substr(leaDraftDay, 1, instr(leaDraftDay, '/') - 1),
            substr(substr(leaDraftDay, instr(leaDraftDay, '/') + 1), 1, instr(substr(leaDraftDay, instr(leaDraftDay, '/') + 1), '/') - 1))
        || rtrim(' ' || trim(substr(substr(leaDraftDay, instr(leaDraftDay, '/') + 1), instr(substr(leaDraftDay, instr(leaDraftDay, '/') + 1), '/') + 5)))
    WHERE leaLeagueID = NEW.leaLeagueID AND leaDraftDay LIKE '%/%/%';
    UPDATE league SET leaDraftTimeLmt =
        printf('%04d-%02d-%02d',
            substr(substr(leaDraftTimeLmt, instr(leaDraftTimeLmt, '/') + 1), instr(substr(leaDraftTimeLmt, instr(leaDraftTimeLmt, '/') + 1), '/') + 1, 4),
            substr(leaDraftTimeLmt, 1, instr(leaDraftTimeLmt, '/') - 1),
            substr(substr(leaDraftTimeLmt, instr(leaDraftTimeLmt, '/') + 1), 1, instr(substr(leaDraftTimeLmt, instr(leaDraftTimeLmt, '/') + 1), '/') - 1))
        || rtrim(' ' || trim(substr(substr(leaDraftTimeLmt, instr(leaDraftTimeLmt, '/') + 1), instr(substr(leaDraftTimeLmt, instr(leaDraftTimeLmt, '/') + 1), '/') + 5)))
    WHERE leaLeagueID = NEW.leaLeagueID AND leaDraftTimeLmt LIKE '%/%/%';
    -- The time part, now after 'YYYY-MM-DD ', may still be 'h:mm:ss' with AM or PM.
    UPDATE league SET leaDraftDay = substr(leaDraftDay, 1, 11) || printf('%02d:%s',
            CAST(substr(leaDraftDay, 12, instr(substr(leaDraftDay, 12), ':') - 1) AS INTEGER) % 12
                + CASE WHEN upper(leaDraftDay) LIKE '%PM' THEN 12 WHEN upper(leaDraftDay) LIKE '%AM' THEN 0
                       ELSE 12 * (CAST(substr(leaDraftDay, 12, instr(substr(leaDraftDay, 12), ':') - 1) AS INTEGER) / 12) END,
            substr(substr(leaDraftDay, 12), instr(substr(leaDraftDay, 12), ':') + 1, 5))
    WHERE leaLeagueID = NEW.leaLeagueID AND leaDraftDay GLOB '[0-9][0-9][0-9][0-9]-[0-9][0-9]-[0-9][0-9] *'
      AND NOT leaDraftDay GLOB '[0-9][0-9][0-9][0-9]-[0-9][0-9]-[0-9][0-9] [0-9][0-9]:[0-9][0-9]:[0-9][0-9]';
    UPDATE league SET leaDraftTimeLmt = substr(leaDraftTimeLmt, 1, 11) || printf('%02d:%s',
            CAST(substr(leaDraftTimeLmt, 12, instr(substr(leaDraftTimeLmt, 12), ':') - 1) AS INTEGER) % 12
                + CASE WHEN upper(leaDraftTimeLmt) LIKE '%PM' THEN 12 WHEN upper(leaDraftTimeLmt) LIKE '%AM' THEN 0
                       ELSE 12 * (CAST(substr(leaDraftTimeLmt, 12, instr(substr(leaDraftTimeLmt, 12), ':') - 1) AS INTEGER) / 12) END,
            substr(substr(leaDraftTimeLmt, 12), instr(substr(leaDraftTimeLmt, 12), ':') + 1, 5))
    WHERE leaLeagueID = NEW.leaLeagueID AND leaDraftTimeLmt GLOB '[0-9][0-9][0-9][0-9]-[0-9][0-9]-[0-9][0-9] *'
      AND NOT leaDraftTimeLmt GLOB '[0-9][0-9][0-9][0-9]-[0-9][0-9]-[0-9][0-9] [0-9][0-9]:[0-9][0-9]:[0-9][0-9]';
END;

-- Jet AutoNumber: clsSQL.A_NewTeam inserts without teaID and reads it back by team name.
CREATE TABLE leagueteam (
    teaID        INTEGER PRIMARY KEY AUTOINCREMENT,
    teaLeagueID  INTEGER NOT NULL,
    teaName      TEXT NOT NULL COLLATE NOCASE,
    teaOwner     TEXT,
    teaPhone     TEXT,
    teaEmail     TEXT,
    teaFeePaid   DOUBLE NOT NULL DEFAULT 0,
    teaStillOwe  DOUBLE NOT NULL DEFAULT 0
);

-- Picks of the real draft, of a mock draft (dftMock 'Y') and keepers (dftDrafted 'K').
-- dftTeamID is leagueteam.teaID; dftPlayerID is a player id, or a team id when dftType is 'T'.
CREATE TABLE draft (
    dftLeagueID  INTEGER NOT NULL,
    dftTeamID    INTEGER NOT NULL,
    dftPlayerID  INTEGER NOT NULL,
    dftRound     INTEGER NOT NULL DEFAULT 0,
    dftType      TEXT NOT NULL DEFAULT 'P',
    dftMock      TEXT NOT NULL DEFAULT 'N',
    dftDrafted   TEXT NOT NULL DEFAULT 'D'
);

CREATE TABLE draftorder (
    dftLeagueID     INTEGER NOT NULL,
    dftTeamID       INTEGER NOT NULL,
    dftOrder        INTEGER NOT NULL,
    dftType         TEXT NOT NULL DEFAULT 'R',
    dftIsCommitted  TEXT NOT NULL DEFAULT 'N'
);

CREATE TABLE mockdraft (
    mockLeagueID     INTEGER NOT NULL,
    mockTeamID       INTEGER NOT NULL,
    mockType         TEXT NOT NULL,
    mockIsCommitted  TEXT NOT NULL DEFAULT 'N'
);

-- The draft preparation's result: one row per ranked player ('P') or team defense ('T') and
-- league. totOverall is the score; totRankOrder the rank within the position, which the rank
-- order dialog changes. For a team defense totPlayerID and totTeamID are both the team id.
CREATE TABLE totals (
    totLeagueID   INTEGER NOT NULL,
    totPlayerID   INTEGER NOT NULL,
    totTeamID     INTEGER NOT NULL,
    totOverall    DOUBLE NOT NULL DEFAULT 0,
    totType       TEXT NOT NULL DEFAULT 'P',
    totRankOrder  INTEGER NOT NULL DEFAULT 0
);

-- Scratch list of the ids already drafted in the league being drafted (not per league: the
-- program empties and refills it).
CREATE TABLE team_player_draft (
    tpdID    INTEGER NOT NULL,
    tpdType  TEXT NOT NULL
);

-- Scoring rules of a league: points per scfPer units of the stat (scfPer 0 counts as 1) ...
CREATE TABLE ScoreFlat (
    scfLeagueID  INTEGER NOT NULL,
    scfCode      TEXT NOT NULL,
    scfPoints    INTEGER NOT NULL DEFAULT 0,
    scfPer       INTEGER NOT NULL DEFAULT 0
);

-- ... or points for a single game's value between sctStart and sctEnd (both inclusive).
CREATE TABLE ScoreTier (
    sctLeagueID  INTEGER NOT NULL,
    sctCode      TEXT NOT NULL,
    sctStart     INTEGER NOT NULL DEFAULT 0,
    sctEnd       INTEGER NOT NULL DEFAULT 0,
    sctPoints    INTEGER NOT NULL DEFAULT 0
);

-- ---------------------------------------------------------------------------------------------
-- Scoring categories (shipped)
-- ---------------------------------------------------------------------------------------------

-- The score setup tree: position, category, type; scrIdentifier is the roster position the rule
-- applies to (QB RB WR TE K, and DEF for team defenses and all defensive players). A category
-- whose text contains YARDS asks for "per yards".
CREATE TABLE scoredefault (
    scrCode        TEXT NOT NULL PRIMARY KEY,
    scrIdentifier  TEXT NOT NULL,
    scrPosition    TEXT NOT NULL,
    scrCategory    TEXT NOT NULL,
    scrType        TEXT NOT NULL
);

-- Codes that may be scored by tiers; scdType is the player_score.score_type_id of the stat the
-- tiers are measured on.
CREATE TABLE scoredefine (
    scdCode  TEXT NOT NULL PRIMARY KEY,
    scdType  INTEGER NOT NULL
);

-- The column of the projected stats that a flat rule multiplies.
CREATE TABLE scoretypes (
    styCode       TEXT NOT NULL PRIMARY KEY,
    styFieldName  TEXT NOT NULL
);

-- ---------------------------------------------------------------------------------------------
-- Pro teams, players, schedule (shipped stats)
-- ---------------------------------------------------------------------------------------------

-- The highest season is the coming one: the schedule, rosters and projections are for it.
CREATE TABLE season (
    season  INTEGER NOT NULL PRIMARY KEY
);

CREATE TABLE team (
    team_id  INTEGER PRIMARY KEY,
    city     TEXT NOT NULL,
    name     TEXT NOT NULL,
    alias    TEXT NOT NULL
);

CREATE TABLE bye_week (
    team_id    INTEGER NOT NULL,
    season     INTEGER NOT NULL,
    game_week  INTEGER NOT NULL,
    PRIMARY KEY (team_id, season)
);

CREATE TABLE player (
    player_id    INTEGER PRIMARY KEY,
    first_name   TEXT NOT NULL,
    last_name    TEXT NOT NULL,
    birth_date   DATETIME,
    birth_city   TEXT,
    birth_state  TEXT,
    school       TEXT
);

CREATE TABLE roster (
    roster_id  INTEGER PRIMARY KEY,
    team_id    INTEGER NOT NULL,
    season     INTEGER NOT NULL
);

-- The current rosters only (several queries read it without a season), one row per player.
CREATE TABLE roster_player (
    roster_id         INTEGER NOT NULL,
    player_id         INTEGER NOT NULL PRIMARY KEY,
    team_id           INTEGER NOT NULL,
    season            INTEGER NOT NULL,
    player_position   TEXT NOT NULL,
    player_number     INTEGER,
    height_inches     INTEGER,
    weight_pounds     INTEGER,
    experience_years  INTEGER NOT NULL DEFAULT 0
);

-- Which team a player was with in each season.
CREATE TABLE team_player (
    team_id    INTEGER NOT NULL,
    player_id  INTEGER NOT NULL,
    season     INTEGER NOT NULL,
    PRIMARY KEY (player_id, season)
);

-- Detailed positions: QB RB FB WR1 WR2 TE K-FG, LDE LDT NT RDT RDE, SLB MLB WLB (or LOLB LILB
-- RILB ROLB), LCB RCB SS FS.
CREATE TABLE depth_chart_player (
    team_id          INTEGER NOT NULL,
    player_id        INTEGER NOT NULL,
    player_position  TEXT NOT NULL,
    depth            INTEGER NOT NULL
);

CREATE TABLE game (
    game_code     INTEGER PRIMARY KEY,
    season        INTEGER NOT NULL,
    game_week     INTEGER NOT NULL,
    game_time     DATETIME,
    home_team_id  INTEGER NOT NULL,
    away_team_id  INTEGER NOT NULL
);

-- points stays NULL until the game is played.
CREATE TABLE game_team (
    game_code     INTEGER NOT NULL,
    team_id       INTEGER NOT NULL,
    is_home_team  BOOLEAN NOT NULL,
    points        INTEGER,
    PRIMARY KEY (game_code, team_id)
);

-- ---------------------------------------------------------------------------------------------
-- Game logs
-- ---------------------------------------------------------------------------------------------

CREATE TABLE player_log_offense (
    player_id          INTEGER NOT NULL,
    team_id            INTEGER NOT NULL,
    game_code          INTEGER NOT NULL,
    season             INTEGER NOT NULL,
    pass_attempts      INTEGER NOT NULL DEFAULT 0,
    pass_completions   INTEGER NOT NULL DEFAULT 0,
    pass_yards         INTEGER NOT NULL DEFAULT 0,
    pass_td            INTEGER NOT NULL DEFAULT 0,
    interceptions      INTEGER NOT NULL DEFAULT 0,
    rush_attempts      INTEGER NOT NULL DEFAULT 0,
    rush_yards         INTEGER NOT NULL DEFAULT 0,
    rush_td            INTEGER NOT NULL DEFAULT 0,
    receptions         INTEGER NOT NULL DEFAULT 0,
    rec_yards          INTEGER NOT NULL DEFAULT 0,
    rec_td             INTEGER NOT NULL DEFAULT 0,
    rush_fumbles_lost  INTEGER NOT NULL DEFAULT 0,
    rec_fumbles_lost   INTEGER NOT NULL DEFAULT 0,
    PRIMARY KEY (player_id, game_code)
);

CREATE TABLE player_log_kicking (
    player_id         INTEGER NOT NULL,
    team_id           INTEGER NOT NULL,
    game_code         INTEGER NOT NULL,
    season            INTEGER NOT NULL,
    fg_att            INTEGER NOT NULL DEFAULT 0,
    fg_made           INTEGER NOT NULL DEFAULT 0,
    fg_percent        DOUBLE NOT NULL DEFAULT 0,
    fg_made_0_19      INTEGER NOT NULL DEFAULT 0,
    fg_made_20_29     INTEGER NOT NULL DEFAULT 0,
    fg_made_30_39     INTEGER NOT NULL DEFAULT 0,
    fg_made_40_49     INTEGER NOT NULL DEFAULT 0,
    fg_made_50_plus   INTEGER NOT NULL DEFAULT 0,
    ex_pts_att        INTEGER NOT NULL DEFAULT 0,
    ex_pts_made       INTEGER NOT NULL DEFAULT 0,
    PRIMARY KEY (player_id, game_code)
);

-- touchdowns = int_td + the player's player_log_fumbles.fumble_ret_td.
CREATE TABLE player_log_defense (
    player_id       INTEGER NOT NULL,
    team_id         INTEGER NOT NULL,
    game_code       INTEGER NOT NULL,
    season          INTEGER NOT NULL,
    total_tackles   INTEGER NOT NULL DEFAULT 0,
    sacks           DOUBLE NOT NULL DEFAULT 0,
    interceptions   INTEGER NOT NULL DEFAULT 0,
    int_td          INTEGER NOT NULL DEFAULT 0,
    fumbles_forced  INTEGER NOT NULL DEFAULT 0,
    safeties        INTEGER NOT NULL DEFAULT 0,
    touchdowns      INTEGER NOT NULL DEFAULT 0,
    PRIMARY KEY (player_id, game_code)
);

-- Fumbles a player made (fumbles, fumbles_lost) and recovered (fumble_returns, fumble_ret_td).
CREATE TABLE player_log_fumbles (
    player_id       INTEGER NOT NULL,
    team_id         INTEGER NOT NULL,
    game_code       INTEGER NOT NULL,
    season          INTEGER NOT NULL,
    fumbles         INTEGER NOT NULL DEFAULT 0,
    fumbles_lost    INTEGER NOT NULL DEFAULT 0,
    fumble_returns  INTEGER NOT NULL DEFAULT 0,
    fumble_ret_td   INTEGER NOT NULL DEFAULT 0,
    PRIMARY KEY (player_id, game_code)
);

CREATE TABLE player_log_returns (
    player_id      INTEGER NOT NULL,
    team_id        INTEGER NOT NULL,
    game_code      INTEGER NOT NULL,
    season         INTEGER NOT NULL,
    kr_yards       INTEGER NOT NULL DEFAULT 0,
    kr_touchdowns  INTEGER NOT NULL DEFAULT 0,
    pr_yards       INTEGER NOT NULL DEFAULT 0,
    pr_touchdowns  INTEGER NOT NULL DEFAULT 0,
    PRIMARY KEY (player_id, game_code)
);

CREATE TABLE team_log_offense (
    team_id     INTEGER NOT NULL,
    game_code   INTEGER NOT NULL,
    season      INTEGER NOT NULL,
    pass_yards  INTEGER NOT NULL DEFAULT 0,
    pass_td     INTEGER NOT NULL DEFAULT 0,
    rush_yards  INTEGER NOT NULL DEFAULT 0,
    rush_td     INTEGER NOT NULL DEFAULT 0,
    PRIMARY KEY (team_id, game_code)
);

CREATE TABLE team_log_defense (
    team_id         INTEGER NOT NULL,
    game_code       INTEGER NOT NULL,
    season          INTEGER NOT NULL,
    total_tackles   INTEGER NOT NULL DEFAULT 0,
    sacks           DOUBLE NOT NULL DEFAULT 0,
    interceptions   INTEGER NOT NULL DEFAULT 0,
    fumbles_forced  INTEGER NOT NULL DEFAULT 0,
    safeties        INTEGER NOT NULL DEFAULT 0,
    touchdowns      INTEGER NOT NULL DEFAULT 0,
    PRIMARY KEY (team_id, game_code)
);

-- The opponent's fumbles this defense forced (fumbles) and recovered (fumbles_lost).
CREATE TABLE team_log_fumbles (
    team_id       INTEGER NOT NULL,
    game_code     INTEGER NOT NULL,
    season        INTEGER NOT NULL,
    fumbles       INTEGER NOT NULL DEFAULT 0,
    fumbles_lost  INTEGER NOT NULL DEFAULT 0,
    PRIMARY KEY (team_id, game_code)
);

CREATE TABLE team_log_returns (
    team_id        INTEGER NOT NULL,
    game_code      INTEGER NOT NULL,
    season         INTEGER NOT NULL,
    kr_yards       INTEGER NOT NULL DEFAULT 0,
    kr_touchdowns  INTEGER NOT NULL DEFAULT 0,
    pr_yards       INTEGER NOT NULL DEFAULT 0,
    pr_touchdowns  INTEGER NOT NULL DEFAULT 0,
    PRIMARY KEY (team_id, game_code)
);

-- ---------------------------------------------------------------------------------------------
-- Projections for the coming season (one row per player or team; the handheld export joins them
-- without a season). The upper-case column names are the ones the stats screens and
-- scoretypes.styFieldName use.
-- ---------------------------------------------------------------------------------------------

CREATE TABLE projected_player_stats_offense (
    player_id     INTEGER NOT NULL,
    season        INTEGER NOT NULL,
    PASSATT       DOUBLE NOT NULL DEFAULT 0,
    PASSCOMP      DOUBLE NOT NULL DEFAULT 0,
    PASSYDS       DOUBLE NOT NULL DEFAULT 0,
    PASSTD        DOUBLE NOT NULL DEFAULT 0,
    INTERCEPTION  DOUBLE NOT NULL DEFAULT 0,
    RUSHATT       DOUBLE NOT NULL DEFAULT 0,
    RUSHYDS       DOUBLE NOT NULL DEFAULT 0,
    RUSHTD        DOUBLE NOT NULL DEFAULT 0,
    RECEPTION     DOUBLE NOT NULL DEFAULT 0,
    RECYDS        DOUBLE NOT NULL DEFAULT 0,
    RECTD         DOUBLE NOT NULL DEFAULT 0,
    FUMBLE        DOUBLE NOT NULL DEFAULT 0,
    TWOPTPASS     DOUBLE NOT NULL DEFAULT 0,
    TWOPTCONV     DOUBLE NOT NULL DEFAULT 0,
    PRIMARY KEY (player_id, season)
);

CREATE TABLE projected_player_stats_kicking (
    player_id  INTEGER NOT NULL,
    season     INTEGER NOT NULL,
    FGATT      DOUBLE NOT NULL DEFAULT 0,
    FGMADE     DOUBLE NOT NULL DEFAULT 0,
    PATATT     DOUBLE NOT NULL DEFAULT 0,
    PATMADE    DOUBLE NOT NULL DEFAULT 0,
    PRIMARY KEY (player_id, season)
);

CREATE TABLE projected_player_stats_defense (
    player_id     INTEGER NOT NULL,
    season        INTEGER NOT NULL,
    DEFTOUCH      DOUBLE NOT NULL DEFAULT 0,
    TACKLES       DOUBLE NOT NULL DEFAULT 0,
    ASSISTS       DOUBLE NOT NULL DEFAULT 0,
    SACKS         DOUBLE NOT NULL DEFAULT 0,
    SAFETIES      DOUBLE NOT NULL DEFAULT 0,
    INTERCEPTION  DOUBLE NOT NULL DEFAULT 0,
    FORFUM        DOUBLE NOT NULL DEFAULT 0,
    RECFUM        DOUBLE NOT NULL DEFAULT 0,
    PUNTYDS       DOUBLE NOT NULL DEFAULT 0,
    KOYDS         DOUBLE NOT NULL DEFAULT 0,
    STTD          DOUBLE NOT NULL DEFAULT 0,
    PRIMARY KEY (player_id, season)
);

CREATE TABLE projected_team_stats_defense (
    team_id       INTEGER NOT NULL,
    season        INTEGER NOT NULL,
    PTSALL        DOUBLE NOT NULL DEFAULT 0,
    TOTYDS        DOUBLE NOT NULL DEFAULT 0,
    RUSHYDS       DOUBLE NOT NULL DEFAULT 0,
    PASSYDS       DOUBLE NOT NULL DEFAULT 0,
    DEFTOUCH      DOUBLE NOT NULL DEFAULT 0,
    TACKLES       DOUBLE NOT NULL DEFAULT 0,
    ASSISTS       DOUBLE NOT NULL DEFAULT 0,
    SACKS         DOUBLE NOT NULL DEFAULT 0,
    SAFETIES      DOUBLE NOT NULL DEFAULT 0,
    INTERCEPTION  DOUBLE NOT NULL DEFAULT 0,
    FORFUM        DOUBLE NOT NULL DEFAULT 0,
    RECFUM        DOUBLE NOT NULL DEFAULT 0,
    PUNTYDS       DOUBLE NOT NULL DEFAULT 0,
    KOYDS         DOUBLE NOT NULL DEFAULT 0,
    STTD          DOUBLE NOT NULL DEFAULT 0,
    PRIMARY KEY (team_id, season)
);

-- The share (0 to 1) of a player's tier points that the ranking counts.
CREATE TABLE projected_player_percent (
    player_id          INTEGER NOT NULL,
    season             INTEGER NOT NULL,
    projected_percent  DOUBLE NOT NULL DEFAULT 1,
    PRIMARY KEY (player_id, season)
);

-- ---------------------------------------------------------------------------------------------
-- News, injuries, transactions
-- ---------------------------------------------------------------------------------------------

CREATE TABLE player_news (
    news_id    INTEGER PRIMARY KEY,
    player_id  INTEGER NOT NULL,
    team_id    INTEGER NOT NULL,
    news_date  DATETIME NOT NULL,
    news       TEXT NOT NULL,
    advise     TEXT NOT NULL DEFAULT ''
);

CREATE TABLE player_injury (
    injury_id             INTEGER PRIMARY KEY,
    player_id             INTEGER NOT NULL,
    team_id               INTEGER NOT NULL,
    injury_date           DATETIME NOT NULL,
    injury_info           TEXT NOT NULL,
    status                TEXT NOT NULL,
    game_for_status_date  DATETIME,
    game_for_status_week  INTEGER
);

CREATE TABLE player_trans (
    trans_id    INTEGER PRIMARY KEY,
    player_id   INTEGER NOT NULL,
    team_id     INTEGER NOT NULL,
    trans_date  DATETIME NOT NULL,
    trans_type  TEXT NOT NULL,
    trans_desc  TEXT NOT NULL
);

-- ---------------------------------------------------------------------------------------------
-- Derived data (the saved queries of the original file)
-- ---------------------------------------------------------------------------------------------

-- Who has stats in which season; the program is "in season" once the highest season has any.
CREATE VIEW player_stats_overall AS
SELECT player_id, team_id, season, COUNT(*) AS games
FROM (SELECT player_id, team_id, season FROM player_log_offense
      UNION ALL SELECT player_id, team_id, season FROM player_log_kicking
      UNION ALL SELECT player_id, team_id, season FROM player_log_defense)
GROUP BY player_id, team_id, season;

-- One value per player, game and stat that tiers are measured on (scoredefine.scdType):
-- 1 passing yards, 2 rushing yards, 3 receiving yards.
CREATE VIEW player_score AS
SELECT player_id, game_code, 1 AS score_type_id, pass_yards AS yards FROM player_log_offense
UNION ALL
SELECT player_id, game_code, 2 AS score_type_id, rush_yards AS yards FROM player_log_offense
UNION ALL
SELECT player_id, game_code, 3 AS score_type_id, rec_yards AS yards FROM player_log_offense;

CREATE VIEW season_player_stats_offense AS
SELECT player_id, season, COUNT(*) AS GAMES,
       SUM(pass_attempts) AS PASSATT, SUM(pass_completions) AS PASSCOMP,
       SUM(pass_yards) AS PASSYDS, SUM(pass_td) AS PASSTD, SUM(interceptions) AS INTERCEPTION,
       SUM(rush_attempts) AS RUSHATT, SUM(rush_yards) AS RUSHYDS, SUM(rush_td) AS RUSHTD,
       SUM(receptions) AS RECEPTION, SUM(rec_yards) AS RECYDS, SUM(rec_td) AS RECTD,
       SUM(rush_fumbles_lost + rec_fumbles_lost) AS FUMBLE
FROM player_log_offense
GROUP BY player_id, season;

CREATE VIEW season_player_stats_kicking AS
SELECT player_id, season, COUNT(*) AS GAMES,
       SUM(fg_att) AS FGATT, SUM(fg_made) AS FGMADE,
       SUM(ex_pts_att) AS PATATT, SUM(ex_pts_made) AS PATMADE
FROM player_log_kicking
GROUP BY player_id, season;

CREATE VIEW season_player_stats_defense AS
SELECT d.player_id, d.season, COUNT(*) AS GAMES,
       SUM(d.touchdowns) AS DEFTOUCH, SUM(d.total_tackles) AS TACKLES, SUM(d.sacks) AS SACKS,
       SUM(d.safeties) AS SAFETIES, SUM(d.interceptions) AS INTERCEPTION,
       SUM(d.fumbles_forced) AS FORFUM,
       SUM(IFNULL(f.fumble_returns, 0)) AS RECFUM,
       SUM(IFNULL(r.pr_yards, 0)) AS PUNTYDS, SUM(IFNULL(r.kr_yards, 0)) AS KOYDS,
       SUM(IFNULL(r.pr_touchdowns + r.kr_touchdowns, 0)) AS STTD
FROM (player_log_defense AS d
      LEFT JOIN player_log_fumbles AS f ON f.player_id = d.player_id AND f.game_code = d.game_code)
      LEFT JOIN player_log_returns AS r ON r.player_id = d.player_id AND r.game_code = d.game_code
GROUP BY d.player_id, d.season;

-- A team's defense: what its opponents scored and gained, and what it did itself.
CREATE VIEW season_team_stats_defense AS
SELECT d.team_id, d.season, COUNT(*) AS GAMES,
       SUM(op.points) AS PTSALL,
       SUM(ol.pass_yards + ol.rush_yards) AS TOTYDS,
       SUM(ol.rush_yards) AS RUSHYDS, SUM(ol.pass_yards) AS PASSYDS,
       SUM(d.touchdowns) AS DEFTOUCH, SUM(d.total_tackles) AS TACKLES, SUM(d.sacks) AS SACKS,
       SUM(d.safeties) AS SAFETIES, SUM(d.interceptions) AS INTERCEPTION,
       SUM(IFNULL(f.fumbles, 0)) AS FORFUM, SUM(IFNULL(f.fumbles_lost, 0)) AS RECFUM,
       SUM(IFNULL(r.pr_yards, 0)) AS PUNTYDS, SUM(IFNULL(r.kr_yards, 0)) AS KOYDS,
       SUM(IFNULL(r.pr_touchdowns + r.kr_touchdowns, 0)) AS STTD
FROM ((((team_log_defense AS d
      INNER JOIN game_team AS op ON op.game_code = d.game_code AND op.team_id <> d.team_id)
      INNER JOIN team_log_offense AS ol ON ol.game_code = op.game_code AND ol.team_id = op.team_id)
      LEFT JOIN team_log_fumbles AS f ON f.team_id = d.team_id AND f.game_code = d.game_code)
      LEFT JOIN team_log_returns AS r ON r.team_id = d.team_id AND r.game_code = d.game_code)
GROUP BY d.team_id, d.season;

-- Only kicking columns here: the yearly defense screen joins it to season_team_stats_defense
-- with SELECT * and reads the defense columns by their bare names.
CREATE VIEW season_team_stats_kicking AS
SELECT team_id, season,
       SUM(fg_att) AS FGATT, SUM(fg_made) AS FGMADE,
       SUM(ex_pts_att) AS PATATT, SUM(ex_pts_made) AS PATMADE
FROM player_log_kicking
GROUP BY team_id, season;

-- ---------------------------------------------------------------------------------------------
-- Every file: the version row and the list of the user's tables
-- ---------------------------------------------------------------------------------------------

INSERT INTO dbversion (version, create_datetime) VALUES (350, '2026-08-01 00:00:00');

INSERT INTO reptables (rtName) VALUES ('league');
INSERT INTO reptables (rtName) VALUES ('leagueteam');
INSERT INTO reptables (rtName) VALUES ('draft');
INSERT INTO reptables (rtName) VALUES ('draftorder');
INSERT INTO reptables (rtName) VALUES ('mockdraft');
INSERT INTO reptables (rtName) VALUES ('totals');
INSERT INTO reptables (rtName) VALUES ('team_player_draft');
INSERT INTO reptables (rtName) VALUES ('ScoreFlat');
INSERT INTO reptables (rtName) VALUES ('ScoreTier');
INSERT INTO reptables (rtName) VALUES ('pcreg');

-- ---------------------------------------------------------------------------------------------
-- Scoring categories. The codes are the program's own (clsAnalyzeStarters, clsSQL). DEFPA, DEFPAY
-- and DEFRUY read team columns (PTSALL, PASSYDS, RUSHYDS) that the projections of single defensive
-- players lack, so a league of defensive players must not give them flat rules. The tier types
-- 4 to 6 have no rows in player_score: teams are tiered through game_team and team_log_offense.
-- ---------------------------------------------------------------------------------------------

INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('QBPAY', 'QB', 'QUARTERBACK', 'YARDS', 'PASSING YARDS');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('QBRUY', 'QB', 'QUARTERBACK', 'YARDS', 'RUSHING YARDS');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('QBPATD', 'QB', 'QUARTERBACK', 'TOUCHDOWNS', 'PASSING TD');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('QBRUTD', 'QB', 'QUARTERBACK', 'TOUCHDOWNS', 'RUSHING TD');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('QBINT', 'QB', 'QUARTERBACK', 'TURNOVERS', 'INTERCEPTIONS THROWN');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('RBRUY', 'RB', 'RUNNING BACK', 'YARDS', 'RUSHING YARDS');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('RBREY', 'RB', 'RUNNING BACK', 'YARDS', 'RECEIVING YARDS');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('RBRUTD', 'RB', 'RUNNING BACK', 'TOUCHDOWNS', 'RUSHING TD');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('RBRETD', 'RB', 'RUNNING BACK', 'TOUCHDOWNS', 'RECEIVING TD');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('RBFUM', 'RB', 'RUNNING BACK', 'TURNOVERS', 'FUMBLES LOST');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('WRREY', 'WR', 'WIDE RECEIVER', 'YARDS', 'RECEIVING YARDS');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('WRRUY', 'WR', 'WIDE RECEIVER', 'YARDS', 'RUSHING YARDS');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('WRRETD', 'WR', 'WIDE RECEIVER', 'TOUCHDOWNS', 'RECEIVING TD');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('WRRUTD', 'WR', 'WIDE RECEIVER', 'TOUCHDOWNS', 'RUSHING TD');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('WRFUM', 'WR', 'WIDE RECEIVER', 'TURNOVERS', 'FUMBLES LOST');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('TEREY', 'TE', 'TIGHT END', 'YARDS', 'RECEIVING YARDS');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('TERUY', 'TE', 'TIGHT END', 'YARDS', 'RUSHING YARDS');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('TERETD', 'TE', 'TIGHT END', 'TOUCHDOWNS', 'RECEIVING TD');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('TERUTD', 'TE', 'TIGHT END', 'TOUCHDOWNS', 'RUSHING TD');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('TEFUM', 'TE', 'TIGHT END', 'TURNOVERS', 'FUMBLES LOST');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('PKFG', 'K', 'KICKER', 'KICKING', 'FIELD GOALS MADE');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('PKPAT', 'K', 'KICKER', 'KICKING', 'EXTRA POINTS MADE');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('DEFTD', 'DEF', 'DEFENSE', 'SCORING', 'DEFENSIVE TD');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('DEFSACK', 'DEF', 'DEFENSE', 'PLAYS', 'SACKS');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('DEFINT', 'DEF', 'DEFENSE', 'TURNOVERS', 'INTERCEPTIONS');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('DEFFFUM', 'DEF', 'DEFENSE', 'TURNOVERS', 'FUMBLES FORCED');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('DEFPA', 'DEF', 'DEFENSE', 'ALLOWED', 'POINTS ALLOWED');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('DEFPAY', 'DEF', 'DEFENSE', 'YARDS ALLOWED', 'PASSING YARDS ALLOWED');
INSERT INTO scoredefault (scrCode, scrIdentifier, scrPosition, scrCategory, scrType) VALUES ('DEFRUY', 'DEF', 'DEFENSE', 'YARDS ALLOWED', 'RUSHING YARDS ALLOWED');

INSERT INTO scoretypes (styCode, styFieldName) VALUES ('QBPAY', 'PASSYDS');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('QBRUY', 'RUSHYDS');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('QBPATD', 'PASSTD');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('QBRUTD', 'RUSHTD');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('QBINT', 'INTERCEPTION');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('RBRUY', 'RUSHYDS');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('RBREY', 'RECYDS');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('RBRUTD', 'RUSHTD');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('RBRETD', 'RECTD');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('RBFUM', 'FUMBLE');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('WRREY', 'RECYDS');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('WRRUY', 'RUSHYDS');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('WRRETD', 'RECTD');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('WRRUTD', 'RUSHTD');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('WRFUM', 'FUMBLE');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('TEREY', 'RECYDS');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('TERUY', 'RUSHYDS');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('TERETD', 'RECTD');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('TERUTD', 'RUSHTD');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('TEFUM', 'FUMBLE');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('PKFG', 'FGMADE');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('PKPAT', 'PATMADE');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('DEFTD', 'DEFTOUCH');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('DEFSACK', 'SACKS');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('DEFINT', 'INTERCEPTION');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('DEFFFUM', 'FORFUM');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('DEFPA', 'PTSALL');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('DEFPAY', 'PASSYDS');
INSERT INTO scoretypes (styCode, styFieldName) VALUES ('DEFRUY', 'RUSHYDS');

INSERT INTO scoredefine (scdCode, scdType) VALUES ('QBPAY', 1);
INSERT INTO scoredefine (scdCode, scdType) VALUES ('QBRUY', 2);
INSERT INTO scoredefine (scdCode, scdType) VALUES ('RBRUY', 2);
INSERT INTO scoredefine (scdCode, scdType) VALUES ('RBREY', 3);
INSERT INTO scoredefine (scdCode, scdType) VALUES ('WRREY', 3);
INSERT INTO scoredefine (scdCode, scdType) VALUES ('WRRUY', 2);
INSERT INTO scoredefine (scdCode, scdType) VALUES ('TEREY', 3);
INSERT INTO scoredefine (scdCode, scdType) VALUES ('TERUY', 2);
INSERT INTO scoredefine (scdCode, scdType) VALUES ('DEFPA', 4);
INSERT INTO scoredefine (scdCode, scdType) VALUES ('DEFPAY', 5);
INSERT INTO scoredefine (scdCode, scdType) VALUES ('DEFRUY', 6);
