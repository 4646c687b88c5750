-- Catalogs\Extended.sdf: a second small question catalogue, laid out as Basic.sql.
CREATE TABLE Questions (ID INTEGER PRIMARY KEY, QuestionID TEXT, QuestionType TEXT, Annex TEXT,
    Category TEXT, Topic TEXT, Classes TEXT, Question TEXT, Answer1 TEXT, Answer2 TEXT, Answer3 TEXT,
    MistakePoints INTEGER, AnswerByte INTEGER, Picture BLOB);
CREATE TABLE Config (ConfigName TEXT, Option TEXT);
CREATE TABLE QuestionMixture (QuestionNumber INTEGER, QuestionID TEXT, Picture TEXT);
INSERT INTO Questions VALUES (1, '2.1.01', 'Extended', '', 'Speed', 'Trucks', 'C;CE',
    'How fast may a truck over 7.5 t drive outside built-up areas?',
    '60 km/h', '80 km/h', '100 km/h', 3, 1, NULL);
INSERT INTO Questions VALUES (2, '2.1.02', 'Extended', '', 'Signs', 'Trucks', 'C;CE',
    'Who may not pass this sign?',
    'Cars', 'Trucks over 3.5 t', 'Bicycles', 4, 2, readfile('Pictures/truck.jpg'));
INSERT INTO Questions VALUES (3, '2.1.03', 'Extended', '', 'Trailer', 'Coupling', 'CE',
    'What do you check after coupling a trailer?',
    'The radio', 'The mirrors', 'The lights and the coupling lock', 4, 4, NULL);
INSERT INTO Questions VALUES (4, '2.2.01', 'Extended', '', 'Loads', 'Safety', 'C;CE',
    'How do you secure a load?',
    'Not at all on short trips', 'With lashing straps', 'So that it cannot slide', 5, 6, NULL);
INSERT INTO Questions VALUES (5, '2.2.02', 'Extended', '', 'Rest', 'Driving times', 'C',
    'After how many hours of driving must you take a break?',
    '4.5 hours', '6 hours', '9 hours', 5, 1, NULL);
INSERT INTO Config VALUES ('Classes', 'C;CE');
INSERT INTO Config VALUES ('CreatorName', 'Driving school team');
INSERT INTO Config VALUES ('CreatorAbout', 'Sample questions for trying the trainer');
INSERT INTO Config VALUES ('QuestionsName', 'Extended catalogue');
INSERT INTO Config VALUES ('QuestionsInformation', 'Truck questions for classes C and CE');
INSERT INTO Config VALUES ('PassedRule', '1-5');
INSERT INTO Config VALUES ('QuestionMixtureCount', '2');
INSERT INTO QuestionMixture VALUES (1, '2.1.%', '');
INSERT INTO QuestionMixture VALUES (2, '2.2.%', '');
