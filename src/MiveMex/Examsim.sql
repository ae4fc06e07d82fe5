-- The exam database: the exam's settings, its defaults, its questions, and the ids of the exam taken.
CREATE TABLE AdminConfig ([Index] INTEGER, ExamName TEXT, ExamNum TEXT, Etype TEXT, LearnMode bit, ExamMode bit,
  SimulatorMode bit, Exams INTEGER, NofQues INTEGER, MaxTime INTEGER, BeginScore INTEGER, IntScore INTEGER, ExpScore INTEGER);
INSERT INTO AdminConfig VALUES (1, 'Security+', 'SY0-201', 'Practice', 1, 1, 1, 3, 3, 90, 50, 65, 80);
CREATE TABLE AdminDef (NofQuesDef INTEGER, ExamsDef INTEGER);
INSERT INTO AdminDef VALUES (65, 3);
CREATE TABLE Questions (QuestId INTEGER PRIMARY KEY, Question TEXT);
INSERT INTO Questions VALUES (1, 'Which protocol encrypts web traffic?'), (2, 'What does a firewall filter?'),
  (3, 'Which attack floods a service with requests?'), (4, 'What is a strong password made of?'),
  (5, 'Which key of a pair is shared with others?'), (6, 'What does a hash function produce?'),
  (7, 'Which control checks who a user is?'), (8, 'What is phishing?'),
  (9, 'Why are systems patched?'), (10, 'What does least privilege mean?');
CREATE TABLE QuestIds (QuestId INTEGER);
CREATE TABLE AnsIds (AnsId INTEGER);
