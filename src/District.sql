-- The DistrictTracker database, for SQLite (the program once shipped an empty SQL Server Compact
-- District.sdf; the build makes District.sdf from this script when none is there).
-- Column order matters: the code inserts without column lists and reads SELECT * by position.
-- Columns the code never names are named after their place.

CREATE TABLE TblTeam (
    TeamCode TEXT COLLATE NOCASE,
    TeamName TEXT COLLATE NOCASE,
    Division TEXT COLLATE NOCASE,
    District TEXT COLLATE NOCASE
);

CREATE TABLE TblPerson (
    FirstName TEXT COLLATE NOCASE,
    LastName TEXT COLLATE NOCASE,
    Address TEXT COLLATE NOCASE,
    City TEXT COLLATE NOCASE,
    Zip TEXT COLLATE NOCASE,
    TeamCode TEXT COLLATE NOCASE,
    RiderNumber TEXT COLLATE NOCASE,
    PrimaryPhone TEXT COLLATE NOCASE,
    SecondaryPhone TEXT COLLATE NOCASE,
    Email TEXT COLLATE NOCASE,
    Column10 TEXT COLLATE NOCASE,
    Grade TEXT COLLATE NOCASE,
    Column12 TEXT COLLATE NOCASE,
    District TEXT COLLATE NOCASE
);

CREATE TABLE TblCoach (
    FirstName TEXT COLLATE NOCASE,
    LastName TEXT COLLATE NOCASE,
    Address TEXT COLLATE NOCASE,
    City TEXT COLLATE NOCASE,
    Zip TEXT COLLATE NOCASE,
    [Primary] TEXT COLLATE NOCASE,
    Secondary TEXT COLLATE NOCASE,
    Email TEXT COLLATE NOCASE,
    Position TEXT COLLATE NOCASE,
    TeamCode TEXT COLLATE NOCASE,
    District TEXT COLLATE NOCASE
);

CREATE TABLE TblHorse (
    RiderNumber TEXT COLLATE NOCASE,
    TeamCode TEXT COLLATE NOCASE,
    TeamName TEXT COLLATE NOCASE,
    HorseName TEXT COLLATE NOCASE,
    HorseRegistration TEXT COLLATE NOCASE
);

CREATE TABLE TblJudges (
    JudgeId TEXT COLLATE NOCASE,
    FirstName TEXT COLLATE NOCASE,
    LastName TEXT COLLATE NOCASE,
    Address TEXT COLLATE NOCASE,
    City TEXT COLLATE NOCASE,
    Zip TEXT COLLATE NOCASE,
    PrimaryPhone TEXT COLLATE NOCASE,
    Email TEXT COLLATE NOCASE,
    memo TEXT COLLATE NOCASE
);

CREATE TABLE TblJudgesTeams (
    Judgeteam TEXT COLLATE NOCASE,
    Judge1Id TEXT COLLATE NOCASE,
    Judge2Id TEXT COLLATE NOCASE
);

CREATE TABLE TblJudgesClass (
    judgeteamid TEXT COLLATE NOCASE,
    classnumber TEXT COLLATE NOCASE,
    division TEXT COLLATE NOCASE,
    Column3 TEXT COLLATE NOCASE
);

CREATE TABLE TblMeetScheduling (
    DistrictNumber TEXT COLLATE NOCASE,
    DateScheduled TEXT COLLATE NOCASE,
    MeetDate TEXT COLLATE NOCASE,
    MeetNumber TEXT COLLATE NOCASE,
    NumberofRings TEXT COLLATE NOCASE,
    StandardOrModified TEXT COLLATE NOCASE,
    DateChanged TEXT COLLATE NOCASE,
    DividedByDivisions TEXT COLLATE NOCASE,
    MaxpointsForFirst TEXT COLLATE NOCASE,
    TypeofMeet TEXT COLLATE NOCASE,
    CurrentMeet TEXT COLLATE NOCASE,
    DateScored TEXT COLLATE NOCASE
);

CREATE TABLE TblMeetRiders (
    meet TEXT COLLATE NOCASE,
    meetdate TEXT COLLATE NOCASE,
    ridernumber TEXT COLLATE NOCASE,
    lastname TEXT COLLATE NOCASE,
    grade TEXT COLLATE NOCASE,
    eventtype TEXT COLLATE NOCASE,
    teamcode TEXT COLLATE NOCASE,
    teamname TEXT COLLATE NOCASE,
    teamdivision TEXT COLLATE NOCASE,
    pairingpartner TEXT COLLATE NOCASE,
    pairingposition TEXT COLLATE NOCASE,
    ghost TEXT COLLATE NOCASE,
    numberevents TEXT COLLATE NOCASE,
    eventtotalpoints TEXT COLLATE NOCASE,
    event1 TEXT COLLATE NOCASE, event1ring TEXT COLLATE NOCASE,
    event2 TEXT COLLATE NOCASE, event2ring TEXT COLLATE NOCASE,
    event3 TEXT COLLATE NOCASE, event3ring TEXT COLLATE NOCASE,
    event4 TEXT COLLATE NOCASE, event4ring TEXT COLLATE NOCASE,
    event5 TEXT COLLATE NOCASE, event5ring TEXT COLLATE NOCASE,
    event6 TEXT COLLATE NOCASE, event6ring TEXT COLLATE NOCASE,
    event7 TEXT COLLATE NOCASE, event7ring TEXT COLLATE NOCASE,
    event8 TEXT COLLATE NOCASE, event8ring TEXT COLLATE NOCASE,
    event9 TEXT COLLATE NOCASE, event9ring TEXT COLLATE NOCASE,
    event10 TEXT COLLATE NOCASE, event10ring TEXT COLLATE NOCASE,
    event11 TEXT COLLATE NOCASE, event11ring TEXT COLLATE NOCASE,
    event12 TEXT COLLATE NOCASE, event12ring TEXT COLLATE NOCASE,
    event13 TEXT COLLATE NOCASE, event13ring TEXT COLLATE NOCASE,
    event14 TEXT COLLATE NOCASE, event14ring TEXT COLLATE NOCASE,
    event15 TEXT COLLATE NOCASE, event15ring TEXT COLLATE NOCASE,
    event16 TEXT COLLATE NOCASE, event16ring TEXT COLLATE NOCASE,
    event17 TEXT COLLATE NOCASE, event17ring TEXT COLLATE NOCASE,
    event18 TEXT COLLATE NOCASE, event18ring TEXT COLLATE NOCASE,
    event19 TEXT COLLATE NOCASE, event19ring TEXT COLLATE NOCASE,
    event20 TEXT COLLATE NOCASE, event20ring TEXT COLLATE NOCASE,
    rideravailable TEXT COLLATE NOCASE
);

-- One row per judge card: meet, class, division, judge, 46 entries of seven values, meet type, date.
CREATE TABLE TblMeetPoints (
    meetnumber TEXT COLLATE NOCASE,
    classnumber TEXT COLLATE NOCASE,
    division TEXT COLLATE NOCASE,
    judgenumber TEXT COLLATE NOCASE,
    ridernumber1 TEXT COLLATE NOCASE, entryplace1 TEXT COLLATE NOCASE, entrytied1 TEXT COLLATE NOCASE, entrypoints1 TEXT COLLATE NOCASE, entrytime1 TEXT COLLATE NOCASE, entrypenalty1 TEXT COLLATE NOCASE, entrytotaltime1 TEXT COLLATE NOCASE,
    ridernumber2 TEXT COLLATE NOCASE, entryplace2 TEXT COLLATE NOCASE, entrytied2 TEXT COLLATE NOCASE, entrypoints2 TEXT COLLATE NOCASE, entrytime2 TEXT COLLATE NOCASE, entrypenalty2 TEXT COLLATE NOCASE, entrytotaltime2 TEXT COLLATE NOCASE,
    ridernumber3 TEXT COLLATE NOCASE, entryplace3 TEXT COLLATE NOCASE, entrytied3 TEXT COLLATE NOCASE, entrypoints3 TEXT COLLATE NOCASE, entrytime3 TEXT COLLATE NOCASE, entrypenalty3 TEXT COLLATE NOCASE, entrytotaltime3 TEXT COLLATE NOCASE,
    ridernumber4 TEXT COLLATE NOCASE, entryplace4 TEXT COLLATE NOCASE, entrytied4 TEXT COLLATE NOCASE, entrypoints4 TEXT COLLATE NOCASE, entrytime4 TEXT COLLATE NOCASE, entrypenalty4 TEXT COLLATE NOCASE, entrytotaltime4 TEXT COLLATE NOCASE,
    ridenumber5 TEXT COLLATE NOCASE, entryplace5 TEXT COLLATE NOCASE, entrytied5 TEXT COLLATE NOCASE, entrypoints5 TEXT COLLATE NOCASE, entrytime5 TEXT COLLATE NOCASE, entrypenalty5 TEXT COLLATE NOCASE, entrytotaltime5 TEXT COLLATE NOCASE,
    ridernumber6 TEXT COLLATE NOCASE, entryplace6 TEXT COLLATE NOCASE, entriytied6 TEXT COLLATE NOCASE, entrypoints6 TEXT COLLATE NOCASE, entrytime6 TEXT COLLATE NOCASE, entrypenalty6 TEXT COLLATE NOCASE, entrytotaltime6 TEXT COLLATE NOCASE,
    ridernumber7 TEXT COLLATE NOCASE, entryplace7 TEXT COLLATE NOCASE, entriytied7 TEXT COLLATE NOCASE, entrypoints7 TEXT COLLATE NOCASE, entrytime7 TEXT COLLATE NOCASE, entrypenalty7 TEXT COLLATE NOCASE, entrytotaltime7 TEXT COLLATE NOCASE,
    ridernumber8 TEXT COLLATE NOCASE, entryplace8 TEXT COLLATE NOCASE, entriytied8 TEXT COLLATE NOCASE, entrypoints8 TEXT COLLATE NOCASE, entrytime8 TEXT COLLATE NOCASE, entrypenalty8 TEXT COLLATE NOCASE, entrytotaltime8 TEXT COLLATE NOCASE,
    ridernumber9 TEXT COLLATE NOCASE, entryplace9 TEXT COLLATE NOCASE, entriytied9 TEXT COLLATE NOCASE, entrypoints9 TEXT COLLATE NOCASE, entrytime9 TEXT COLLATE NOCASE, entrypenalty9 TEXT COLLATE NOCASE, entrytotaltime9 TEXT COLLATE NOCASE,
    ridernumber10 TEXT COLLATE NOCASE, entryplace10 TEXT COLLATE NOCASE, entriytied10 TEXT COLLATE NOCASE, entrypoints10 TEXT COLLATE NOCASE, entrytime10 TEXT COLLATE NOCASE, entrypenalty10 TEXT COLLATE NOCASE, entrytotaltime10 TEXT COLLATE NOCASE,
    ridernumber11 TEXT COLLATE NOCASE, entryplace11 TEXT COLLATE NOCASE, entriytied11 TEXT COLLATE NOCASE, entrypoints11 TEXT COLLATE NOCASE, entrytime11 TEXT COLLATE NOCASE, entrypenalty11 TEXT COLLATE NOCASE, entrytotaltime11 TEXT COLLATE NOCASE,
    ridernumber12 TEXT COLLATE NOCASE, entryplace12 TEXT COLLATE NOCASE, entriytied12 TEXT COLLATE NOCASE, entrypoints12 TEXT COLLATE NOCASE, entrytime12 TEXT COLLATE NOCASE, entrypenalty12 TEXT COLLATE NOCASE, entrytotaltime12 TEXT COLLATE NOCASE,
    ridernumber13 TEXT COLLATE NOCASE, entryplace13 TEXT COLLATE NOCASE, entriytied13 TEXT COLLATE NOCASE, entrypoints13 TEXT COLLATE NOCASE, entrytime13 TEXT COLLATE NOCASE, entrypenalty13 TEXT COLLATE NOCASE, entrytotaltime13 TEXT COLLATE NOCASE,
    ridernumber14 TEXT COLLATE NOCASE, entryplace14 TEXT COLLATE NOCASE, entriytied14 TEXT COLLATE NOCASE, entrypoints14 TEXT COLLATE NOCASE, entrytime14 TEXT COLLATE NOCASE, entrypenalty14 TEXT COLLATE NOCASE, entrytotaltime14 TEXT COLLATE NOCASE,
    ridernumber15 TEXT COLLATE NOCASE, entryplace15 TEXT COLLATE NOCASE, entriytied15 TEXT COLLATE NOCASE, entrypoints15 TEXT COLLATE NOCASE, entrytime15 TEXT COLLATE NOCASE, entrypenalty15 TEXT COLLATE NOCASE, entrytotaltime15 TEXT COLLATE NOCASE,
    ridernumber16 TEXT COLLATE NOCASE, entryplace16 TEXT COLLATE NOCASE, entriytied16 TEXT COLLATE NOCASE, entrypoints16 TEXT COLLATE NOCASE, entrytime16 TEXT COLLATE NOCASE, entrypenalty16 TEXT COLLATE NOCASE, entrytotaltime16 TEXT COLLATE NOCASE,
    ridernumber17 TEXT COLLATE NOCASE, entryplace17 TEXT COLLATE NOCASE, entriytied17 TEXT COLLATE NOCASE, entrypoints17 TEXT COLLATE NOCASE, entrytime17 TEXT COLLATE NOCASE, entrypenalty17 TEXT COLLATE NOCASE, entrytotaltime17 TEXT COLLATE NOCASE,
    ridernumber18 TEXT COLLATE NOCASE, entryplace18 TEXT COLLATE NOCASE, entriytied18 TEXT COLLATE NOCASE, entrypoints18 TEXT COLLATE NOCASE, entrytime18 TEXT COLLATE NOCASE, entrypenalty18 TEXT COLLATE NOCASE, entrytotaltime18 TEXT COLLATE NOCASE,
    ridernumber19 TEXT COLLATE NOCASE, entryplace19 TEXT COLLATE NOCASE, entriytied19 TEXT COLLATE NOCASE, entrypoints19 TEXT COLLATE NOCASE, entrytime19 TEXT COLLATE NOCASE, entrypenalty19 TEXT COLLATE NOCASE, entrytotaltime19 TEXT COLLATE NOCASE,
    ridernumber20 TEXT COLLATE NOCASE, entryplace20 TEXT COLLATE NOCASE, entriytied20 TEXT COLLATE NOCASE, entrypoints20 TEXT COLLATE NOCASE, entrytime20 TEXT COLLATE NOCASE, entrypenalty20 TEXT COLLATE NOCASE, entrytotaltime20 TEXT COLLATE NOCASE,
    ridernumber21 TEXT COLLATE NOCASE, entryplace21 TEXT COLLATE NOCASE, entriytied21 TEXT COLLATE NOCASE, entrypoints21 TEXT COLLATE NOCASE, entrytime21 TEXT COLLATE NOCASE, entrypenalty21 TEXT COLLATE NOCASE, entrytotaltime21 TEXT COLLATE NOCASE,
    ridernumber22 TEXT COLLATE NOCASE, entryplace22 TEXT COLLATE NOCASE, entriytied22 TEXT COLLATE NOCASE, entrypoints22 TEXT COLLATE NOCASE, entrytime22 TEXT COLLATE NOCASE, entrypenalty22 TEXT COLLATE NOCASE, entrytotaltime22 TEXT COLLATE NOCASE,
    ridernumber23 TEXT COLLATE NOCASE, entryplace23 TEXT COLLATE NOCASE, entriytied23 TEXT COLLATE NOCASE, entrypoints23 TEXT COLLATE NOCASE, entrytime23 TEXT COLLATE NOCASE, entrypenalty23 TEXT COLLATE NOCASE, entrytotaltime23 TEXT COLLATE NOCASE,
    ridernumber24 TEXT COLLATE NOCASE, entryplace24 TEXT COLLATE NOCASE, entriytied24 TEXT COLLATE NOCASE, entrypoints24 TEXT COLLATE NOCASE, entrytime24 TEXT COLLATE NOCASE, entrypenalty24 TEXT COLLATE NOCASE, entrytotaltime24 TEXT COLLATE NOCASE,
    ridernumber25 TEXT COLLATE NOCASE, entryplace25 TEXT COLLATE NOCASE, entriytied25 TEXT COLLATE NOCASE, entrypoints25 TEXT COLLATE NOCASE, entrytime25 TEXT COLLATE NOCASE, entrypenalty25 TEXT COLLATE NOCASE, entrytotaltime25 TEXT COLLATE NOCASE,
    ridernumber26 TEXT COLLATE NOCASE, entryplace26 TEXT COLLATE NOCASE, entriytied26 TEXT COLLATE NOCASE, entrypoints26 TEXT COLLATE NOCASE, entrytime26 TEXT COLLATE NOCASE, entrypenalty26 TEXT COLLATE NOCASE, entrytotaltime26 TEXT COLLATE NOCASE,
    ridernumber27 TEXT COLLATE NOCASE, entryplace27 TEXT COLLATE NOCASE, entriytied27 TEXT COLLATE NOCASE, entrypoints27 TEXT COLLATE NOCASE, entrytime27 TEXT COLLATE NOCASE, entrypenalty27 TEXT COLLATE NOCASE, entrytotaltime27 TEXT COLLATE NOCASE,
    ridernumber28 TEXT COLLATE NOCASE, entryplace28 TEXT COLLATE NOCASE, entriytied28 TEXT COLLATE NOCASE, entrypoints28 TEXT COLLATE NOCASE, entrytime28 TEXT COLLATE NOCASE, entrypenalty28 TEXT COLLATE NOCASE, entrytotaltime28 TEXT COLLATE NOCASE,
    ridernumber29 TEXT COLLATE NOCASE, entryplace29 TEXT COLLATE NOCASE, entriytied29 TEXT COLLATE NOCASE, entrypoints29 TEXT COLLATE NOCASE, entrytime29 TEXT COLLATE NOCASE, entrypenalty29 TEXT COLLATE NOCASE, entrytotaltime29 TEXT COLLATE NOCASE,
    ridernumber30 TEXT COLLATE NOCASE, entryplace30 TEXT COLLATE NOCASE, entriytied30 TEXT COLLATE NOCASE, entrypoints30 TEXT COLLATE NOCASE, entrytime30 TEXT COLLATE NOCASE, entrypenalty30 TEXT COLLATE NOCASE, entrytotaltime30 TEXT COLLATE NOCASE,
    ridernumber31 TEXT COLLATE NOCASE, entryplace31 TEXT COLLATE NOCASE, entriytied31 TEXT COLLATE NOCASE, entrypoints31 TEXT COLLATE NOCASE, entrytime31 TEXT COLLATE NOCASE, entrypenalty31 TEXT COLLATE NOCASE, entrytotaltime31 TEXT COLLATE NOCASE,
    ridernumber32 TEXT COLLATE NOCASE, entryplace32 TEXT COLLATE NOCASE, entriytied32 TEXT COLLATE NOCASE, entrypoints32 TEXT COLLATE NOCASE, entrytime32 TEXT COLLATE NOCASE, entrypenalty32 TEXT COLLATE NOCASE, entrytotaltime32 TEXT COLLATE NOCASE,
    ridernumber33 TEXT COLLATE NOCASE, entryplace33 TEXT COLLATE NOCASE, entriytied33 TEXT COLLATE NOCASE, entrypoints33 TEXT COLLATE NOCASE, entrytime33 TEXT COLLATE NOCASE, entrypenalty33 TEXT COLLATE NOCASE, entrytotaltime33 TEXT COLLATE NOCASE,
    ridernumber34 TEXT COLLATE NOCASE, entryplace34 TEXT COLLATE NOCASE, entriytied34 TEXT COLLATE NOCASE, entrypoints34 TEXT COLLATE NOCASE, entrytime34 TEXT COLLATE NOCASE, entrypenalty34 TEXT COLLATE NOCASE, entrytotaltime34 TEXT COLLATE NOCASE,
    ridernumber35 TEXT COLLATE NOCASE, entryplace35 TEXT COLLATE NOCASE, entriytied35 TEXT COLLATE NOCASE, entrypoints35 TEXT COLLATE NOCASE, entrytime35 TEXT COLLATE NOCASE, entrypenalty35 TEXT COLLATE NOCASE, entrytotaltime35 TEXT COLLATE NOCASE,
    ridernumber36 TEXT COLLATE NOCASE, entryplace36 TEXT COLLATE NOCASE, entriytied36 TEXT COLLATE NOCASE, entrypoints36 TEXT COLLATE NOCASE, entrytime36 TEXT COLLATE NOCASE, entrypenalty36 TEXT COLLATE NOCASE, entrytotaltime36 TEXT COLLATE NOCASE,
    ridernumber37 TEXT COLLATE NOCASE, entryplace37 TEXT COLLATE NOCASE, entriytied37 TEXT COLLATE NOCASE, entrypoints37 TEXT COLLATE NOCASE, entrytime37 TEXT COLLATE NOCASE, entrypenalty37 TEXT COLLATE NOCASE, entrytotaltime37 TEXT COLLATE NOCASE,
    ridernumber38 TEXT COLLATE NOCASE, entryplace38 TEXT COLLATE NOCASE, entriytied38 TEXT COLLATE NOCASE, entrypoints38 TEXT COLLATE NOCASE, entrytime38 TEXT COLLATE NOCASE, entrypenalty38 TEXT COLLATE NOCASE, entrytotaltime38 TEXT COLLATE NOCASE,
    ridernumber39 TEXT COLLATE NOCASE, entryplace39 TEXT COLLATE NOCASE, entriytied39 TEXT COLLATE NOCASE, entrypoints39 TEXT COLLATE NOCASE, entrytime39 TEXT COLLATE NOCASE, entrypenalty39 TEXT COLLATE NOCASE, entrytotaltime39 TEXT COLLATE NOCASE,
    ridernumber40 TEXT COLLATE NOCASE, entryplace40 TEXT COLLATE NOCASE, entriytied40 TEXT COLLATE NOCASE, entrypoints40 TEXT COLLATE NOCASE, entrytime40 TEXT COLLATE NOCASE, entrypenalty40 TEXT COLLATE NOCASE, entrytotaltime40 TEXT COLLATE NOCASE,
    ridernumber41 TEXT COLLATE NOCASE, entryplace41 TEXT COLLATE NOCASE, entriytied41 TEXT COLLATE NOCASE, entrypoints41 TEXT COLLATE NOCASE, entrytime41 TEXT COLLATE NOCASE, entrypenalty41 TEXT COLLATE NOCASE, entrytotaltime41 TEXT COLLATE NOCASE,
    ridernumber42 TEXT COLLATE NOCASE, entryplace42 TEXT COLLATE NOCASE, entriytied42 TEXT COLLATE NOCASE, entrypoints42 TEXT COLLATE NOCASE, entrytime42 TEXT COLLATE NOCASE, entrypenalty42 TEXT COLLATE NOCASE, entrytotaltime42 TEXT COLLATE NOCASE,
    ridernumber43 TEXT COLLATE NOCASE, entryplace43 TEXT COLLATE NOCASE, entriytied43 TEXT COLLATE NOCASE, entrypoints43 TEXT COLLATE NOCASE, entrytime43 TEXT COLLATE NOCASE, entrypenalty43 TEXT COLLATE NOCASE, entrytotaltime43 TEXT COLLATE NOCASE,
    ridernumber44 TEXT COLLATE NOCASE, entryplace44 TEXT COLLATE NOCASE, entriytied44 TEXT COLLATE NOCASE, entrypoints44 TEXT COLLATE NOCASE, entrytime44 TEXT COLLATE NOCASE, entrypenalty44 TEXT COLLATE NOCASE, entrytotaltime44 TEXT COLLATE NOCASE,
    ridernumber45 TEXT COLLATE NOCASE, entryplace45 TEXT COLLATE NOCASE, entriytied45 TEXT COLLATE NOCASE, entrypoints45 TEXT COLLATE NOCASE, entrytime45 TEXT COLLATE NOCASE, entrypenalty45 TEXT COLLATE NOCASE, entrytotaltime45 TEXT COLLATE NOCASE,
    ridernumber46 TEXT COLLATE NOCASE, entryplace46 TEXT COLLATE NOCASE, entriytied46 TEXT COLLATE NOCASE, entrypoints46 TEXT COLLATE NOCASE, entrytime46 TEXT COLLATE NOCASE, entrypenalty46 TEXT COLLATE NOCASE, entrytotaltime46 TEXT COLLATE NOCASE,
    typeofmeet TEXT COLLATE NOCASE,
    dateentered TEXT COLLATE NOCASE
);

-- The classes, read in class order (senior) or running order (junior) and never inserted by the code.
CREATE TABLE TblsClass (
    sClassNumber INTEGER NOT NULL,
    sclassname TEXT COLLATE NOCASE NOT NULL DEFAULT '',
    smaxentries INTEGER NOT NULL DEFAULT 0,
    simagepath TEXT COLLATE NOCASE NOT NULL DEFAULT ''
);

CREATE TABLE TbljClass (
    jClassNumber INTEGER NOT NULL,
    jmaxentries INTEGER NOT NULL DEFAULT 0,
    jimagepath TEXT COLLATE NOCASE NOT NULL DEFAULT '',
    jclassname TEXT COLLATE NOCASE NOT NULL DEFAULT '',
    ghost TEXT COLLATE NOCASE,
    standardorder INTEGER NOT NULL,
    modifiedorder INTEGER NOT NULL
);

-- 17 senior classes; class 17 is the pairs class. Each team may enter a class smaxentries times.
INSERT INTO TblsClass VALUES
    (1, 'Senior Class 1', 4, 'form1.bmp'),
    (2, 'Senior Class 2', 4, 'form2.bmp'),
    (3, 'Senior Class 3', 4, 'form3.bmp'),
    (4, 'Senior Class 4', 4, 'form4.bmp'),
    (5, 'Senior Class 5', 4, 'form5.bmp'),
    (6, 'Senior Class 6', 4, 'form6.bmp'),
    (7, 'Senior Class 7', 4, 'form7.bmp'),
    (8, 'Senior Class 8', 4, 'form8.bmp'),
    (9, 'Senior Class 9', 4, 'form9.bmp'),
    (10, 'Senior Class 10', 4, 'form10.bmp'),
    (11, 'Senior Class 11', 4, 'form11.bmp'),
    (12, 'Senior Class 12', 4, 'form12.bmp'),
    (13, 'Senior Class 13', 4, 'form13.bmp'),
    (14, 'Senior Class 14', 4, 'form14.bmp'),
    (15, 'Senior Class 15', 4, 'form15.bmp'),
    (16, 'Senior Class 16', 4, 'form16.bmp'),
    (17, 'Dual Rider', 4, 'form17.bmp');

-- 18 junior classes; the modified order swaps classes 2 and 3.
INSERT INTO TbljClass VALUES
    (1, 4, 'form1.bmp', 'Junior Class 1', '', 1, 1),
    (2, 4, 'form2.bmp', 'Junior Class 2', '', 2, 3),
    (3, 4, 'form3.bmp', 'Junior Class 3', '', 3, 2),
    (4, 4, 'form4.bmp', 'Saddle Seat Equitation', '', 4, 4),
    (5, 4, 'form5.bmp', 'Saddle Seat Pattern', '', 5, 5),
    (6, 4, 'form6.bmp', 'English Walk-Trot', '', 6, 6),
    (7, 4, 'form7.bmp', 'Hunt Seat', '', 7, 7),
    (8, 4, 'form8.bmp', 'English Bareback', '', 8, 8),
    (9, 4, 'form9.bmp', 'Equitation Over Fences', '', 9, 9),
    (10, 4, 'form10.bmp', 'Western Walk-Trot', '', 10, 10),
    (11, 4, 'form11.bmp', 'Western Equitation', '', 11, 11),
    (12, 4, 'form12.bmp', 'Western Riding', '', 12, 12),
    (13, 4, 'form13.bmp', 'Western Bareback', '', 13, 13),
    (14, 4, 'form14.bmp', 'Junior Class 14', '', 14, 14),
    (15, 4, 'form15.bmp', 'Junior Class 15', '', 15, 15),
    (16, 4, 'form16.bmp', 'Junior Class 16', '', 16, 16),
    (17, 4, 'form17.bmp', 'Junior Class 17', '', 17, 17),
    (18, 4, 'form18.bmp', 'Dual Rider', '', 18, 18);
