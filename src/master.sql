-- The catalogue's database. The build makes master.tvb beside the program from this file.
-- Text that Jet compared without regard to case keeps doing so here (COLLATE NOCASE).

CREATE TABLE Paths (ID INTEGER PRIMARY KEY, Type TEXT COLLATE NOCASE, Path TEXT);
CREATE TABLE box_type (ID INTEGER PRIMARY KEY, Version TEXT);
CREATE TABLE rarity (ID INTEGER PRIMARY KEY, Rarity TEXT);
CREATE TABLE Release_Year (ID INTEGER PRIMARY KEY, Year INTEGER);
CREATE TABLE Manufacturers (ID INTEGER PRIMARY KEY, Manufacturer TEXT COLLATE NOCASE);
CREATE TABLE Languages (ID INTEGER PRIMARY KEY, Language TEXT);

CREATE TABLE games (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Type INTEGER,
    Manufacturer INTEGER,
    Variation INTEGER DEFAULT 0,
    ReleaseYear INTEGER,
    Rarity INTEGER,
    Highscore INTEGER DEFAULT 0,
    UK_Guide TEXT,
    [Last Ebay] TEXT,
    InstrNr TEXT,
    Barcode TEXT,
    [Binary] TEXT,
    Description TEXT,
    Collecting TEXT,
    IsInCollection BOOLEAN DEFAULT 0,
    CRC TEXT COLLATE NOCASE,
    Manual TEXT,
    ScoreAdr TEXT,
    ScoreType INTEGER DEFAULT 0,
    Fav BOOLEAN DEFAULT 0,
    FrontCover TEXT,
    BackCover TEXT,
    Cartridge TEXT,
    IndexCard TEXT
);
CREATE TABLE game_titles (ID INTEGER PRIMARY KEY, GID INTEGER, LID INTEGER, Title TEXT COLLATE NOCASE);
CREATE TABLE screenshots (ID INTEGER PRIMARY KEY, GID INTEGER, Screenshot TEXT);
CREATE TABLE extra_pics (ID INTEGER PRIMARY KEY, GID INTEGER, ExtraPic TEXT);

-- A game with its title in one language and the texts of its lookups: one row per language.
CREATE VIEW games_total AS
SELECT g.ID, g.Variation, g.Highscore, g.Type, b.Version, g.Rarity AS R_ID, r.Rarity,
       g.ReleaseYear, y.Year, g.Manufacturer AS M_ID, m.Manufacturer, g.UK_Guide, g.[Last Ebay],
       g.InstrNr, g.Barcode, g.[Binary], g.Description, g.Collecting, g.IsInCollection, g.CRC,
       g.Manual, g.ScoreAdr, g.ScoreType, g.Fav, g.FrontCover, g.BackCover, g.Cartridge,
       g.IndexCard, t.LID AS LangID, t.Title
FROM games g
JOIN game_titles t ON t.GID = g.ID
JOIN box_type b ON b.ID = g.Type
JOIN rarity r ON r.ID = g.Rarity
JOIN Release_Year y ON y.ID = g.ReleaseYear
JOIN Manufacturers m ON m.ID = g.Manufacturer;

-- An UPDATE of games_total writes the game's own columns back to games.
CREATE TRIGGER games_total_update INSTEAD OF UPDATE ON games_total
BEGIN
    UPDATE games SET Variation = NEW.Variation, Highscore = NEW.Highscore, Type = NEW.Type,
        Rarity = NEW.R_ID, ReleaseYear = NEW.ReleaseYear, Manufacturer = NEW.M_ID,
        UK_Guide = NEW.UK_Guide, [Last Ebay] = NEW.[Last Ebay], InstrNr = NEW.InstrNr,
        Barcode = NEW.Barcode, [Binary] = NEW.[Binary], Description = NEW.Description,
        Collecting = NEW.Collecting, IsInCollection = NEW.IsInCollection, CRC = NEW.CRC,
        Manual = NEW.Manual, ScoreAdr = NEW.ScoreAdr, ScoreType = NEW.ScoreType, Fav = NEW.Fav,
        FrontCover = NEW.FrontCover, BackCover = NEW.BackCover, Cartridge = NEW.Cartridge,
        IndexCard = NEW.IndexCard
    WHERE ID = OLD.ID;
END;

INSERT INTO Paths (Type, Path) VALUES ('O2EM', 'O2EM'), ('Media', 'Media'), ('Screenshots', 'Screenshots');
INSERT INTO box_type (ID, Version) VALUES (1, 'European'), (2, 'American');
INSERT INTO rarity (ID, Rarity) VALUES (1, 'Common'), (2, 'Uncommon'), (3, 'Rare');
INSERT INTO Release_Year (ID, Year) VALUES (1, 1978), (2, 1979), (3, 1980), (4, 1981), (5, 1982), (6, 1983);
INSERT INTO Manufacturers (ID, Manufacturer) VALUES (1, 'Philips'), (2, 'Magnavox'), (3, 'Parker');
INSERT INTO Languages (ID, Language) VALUES (1, 'English'), (2, 'German');
