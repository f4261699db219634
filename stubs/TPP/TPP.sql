-- Schema of the stand-in Tournament Pairing Program database (TPP.db, beside TPP2004BusinessLayer.dll).
-- Create it with: sqlite3 TPP.db < TPP.sql
-- Dates are ISO text 'yyyy-MM-dd'. Side: 0 whole round, 1 front nine, 2 back nine.
-- Gender: 1 men, 2 women. A nine-hole round keeps its scores under Hole 1-9 whichever side was played.
-- CourseTeeID (TournamentTee) and Side (TournamentPlayerRound) are named unqualified by the
-- importer's SQL, so no other table of its joins may have columns with those names.
CREATE TABLE Tournament (
    TournamentID INTEGER PRIMARY KEY,
    Name TEXT NOT NULL
);
CREATE TABLE Course (
    CourseID INTEGER PRIMARY KEY,
    ClubName TEXT,
    CourseName TEXT NOT NULL
);
CREATE TABLE TournamentCourse (
    TournamentCourseID INTEGER PRIMARY KEY,
    TournamentID INTEGER NOT NULL REFERENCES Tournament,
    CourseID INTEGER NOT NULL REFERENCES Course
);
CREATE TABLE CourseTee (
    CourseTeeID INTEGER PRIMARY KEY,
    CourseID INTEGER NOT NULL REFERENCES Course,
    Name TEXT NOT NULL,
    Gender INTEGER NOT NULL,
    Rating18 REAL, Slope18 INTEGER,
    RatingFront9 REAL, SlopeFront9 INTEGER,
    RatingBack9 REAL, SlopeBack9 INTEGER
);
CREATE TABLE CourseHole (
    CourseTeeID INTEGER NOT NULL REFERENCES CourseTee,
    Hole INTEGER NOT NULL,
    Length INTEGER,
    Par INTEGER NOT NULL,
    Handicap INTEGER,
    PRIMARY KEY (CourseTeeID, Hole)
);
-- The course tees a tournament plays
CREATE TABLE TournamentTee (
    TournamentTeeID INTEGER PRIMARY KEY,
    TournamentCourseID INTEGER NOT NULL REFERENCES TournamentCourse,
    CourseTeeID INTEGER NOT NULL REFERENCES CourseTee
);
CREATE TABLE TournamentRound (
    TournamentRoundID INTEGER PRIMARY KEY,
    TournamentID INTEGER NOT NULL REFERENCES Tournament,
    RoundNumber INTEGER NOT NULL
);
CREATE TABLE TournamentPlayerRound (
    TournamentPlayerRoundID INTEGER PRIMARY KEY,
    TournamentRoundID INTEGER NOT NULL REFERENCES TournamentRound,
    TournamentTeeID INTEGER NOT NULL REFERENCES TournamentTee,
    PlayerName TEXT,
    Side INTEGER NOT NULL DEFAULT 0,
    HandicapIndex REAL,
    CourseHandicapRaw INTEGER,
    DatePlayed TEXT NOT NULL
);
-- ScoreX 1: the hole was not played out (an X); the importer reads its score as blank
CREATE TABLE TournamentPlayerRoundHole (
    TournamentPlayerRoundID INTEGER NOT NULL REFERENCES TournamentPlayerRound,
    Hole INTEGER NOT NULL,
    Score INTEGER,
    ScoreX INTEGER NOT NULL DEFAULT 0,
    PRIMARY KEY (TournamentPlayerRoundID, Hole)
);
