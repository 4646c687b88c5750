-- Stats.sdf: the learners and their statistics (one row per learner, catalogue and question).
CREATE TABLE Users (ID INTEGER PRIMARY KEY, Username TEXT, UserClass TEXT, CurrentQuestionFile TEXT);
CREATE TABLE Stats (ID INTEGER PRIMARY KEY, UserID INTEGER, QuestionID INTEGER, QuestionFile TEXT,
    StatsRight INTEGER, StatsWrong INTEGER, StatsGesamt INTEGER, StatsRatio INTEGER, CurrentDate TEXT);
INSERT INTO Users (Username, UserClass, CurrentQuestionFile) VALUES ('Max', 'B', 'Basic.sdf');
INSERT INTO Users (Username, UserClass, CurrentQuestionFile) VALUES ('Erika', 'A', 'Basic.sdf');
