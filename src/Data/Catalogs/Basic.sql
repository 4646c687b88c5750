-- Catalogs\Basic.sdf: a small question catalogue. AnswerByte: bit 0 answer 1, bit 1 answer 2,
-- bit 2 answer 3; Picture is JPEG bytes or NULL.
CREATE TABLE Questions (ID INTEGER PRIMARY KEY, QuestionID TEXT, QuestionType TEXT, Annex TEXT,
    Category TEXT, Topic TEXT, Classes TEXT, Question TEXT, Answer1 TEXT, Answer2 TEXT, Answer3 TEXT,
    MistakePoints INTEGER, AnswerByte INTEGER, Picture BLOB);
CREATE TABLE Config (ConfigName TEXT, Option TEXT);
CREATE TABLE QuestionMixture (QuestionNumber INTEGER, QuestionID TEXT, Picture TEXT);
INSERT INTO Questions VALUES (1, '1.1.01', 'Basic', '', 'Danger', 'Behaviour', 'A;B',
    'A child runs onto the road in front of you. What do you do?',
    'Brake at once', 'Sound the horn and keep your speed', 'Swerve into the oncoming lane', 5, 1, NULL);
INSERT INTO Questions VALUES (2, '1.1.02', 'Basic', '', 'Danger', 'Signs', 'A;B',
    'What does this sign tell you?',
    'The end of all restrictions', 'A danger point lies ahead', 'A parking place lies ahead', 4, 2, readfile('Pictures/warning.jpg'));
INSERT INTO Questions VALUES (3, '1.1.03', 'Basic', '', 'Danger', 'Signs', 'B',
    'What does this sign order?',
    'Turn left', 'Turn right', 'Drive straight on', 3, 4, readfile('Pictures/ahead.jpg'));
INSERT INTO Questions VALUES (4, '1.1.04', 'Basic', '', 'Danger', 'Equipment', 'A',
    'What must you wear on a motorcycle?',
    'A suitable helmet', 'Sunglasses', 'Nothing in particular', 2, 1, NULL);
INSERT INTO Questions VALUES (5, '1.2.01', 'Basic', '', 'Lights', 'Visibility', 'A;B',
    'When must you switch on dipped headlights?',
    'At dusk', 'Only on motorways', 'In fog or heavy rain', 3, 5, NULL);
INSERT INTO Questions VALUES (6, '1.2.02', 'Basic', '', 'Right of way', 'Signs', 'A;B',
    'What must you do at this sign?',
    'Give way only to traffic from the right', 'Stop and give way', 'Nothing, it is only a hint', 5, 2, readfile('Pictures/stop.jpg'));
INSERT INTO Questions VALUES (7, '1.2.03', 'Basic', '', 'Distance', 'Behaviour', 'B',
    'How far behind the car in front do you keep outside built-up areas?',
    'Half the speedometer reading, in metres', 'Five metres', 'One car length', 4, 1, NULL);
INSERT INTO Config VALUES ('Classes', 'A;B');
INSERT INTO Config VALUES ('CreatorName', 'Driving school team');
INSERT INTO Config VALUES ('CreatorAbout', 'Sample questions for trying the trainer');
INSERT INTO Config VALUES ('QuestionsName', 'Basic catalogue');
INSERT INTO Config VALUES ('QuestionsInformation', 'Basic questions for classes A and B');
INSERT INTO Config VALUES ('PassedRule', '1-5;2-10');
INSERT INTO Config VALUES ('QuestionMixtureCount', '4');
INSERT INTO QuestionMixture VALUES (1, '1.1.%', 'yes');
INSERT INTO QuestionMixture VALUES (2, '1.1.%', 'no');
INSERT INTO QuestionMixture VALUES (3, '1.2.%', '');
INSERT INTO QuestionMixture VALUES (4, '1.2.%', '');
