-- Sample data for the stand-in Tournament Pairing Program database (after TPP.sql): sqlite3 TPP.db < sample.sql
-- Tournament 1: 18 holes on one course, men's and women's tees, two rounds, a nine-hole round, an X hole
-- and a round with no handicap index. Tournament 2: a nine-hole league (front nine, then back nine, one
-- whole round) on another course. Dates are counted back from the day the database is made.
INSERT INTO Tournament VALUES (1, 'Spring Club Championship'), (2, 'Evening Nine-Hole League');
INSERT INTO Course VALUES (1, 'Oak Hills Golf Club', 'Championship Course'), (2, 'Maple Creek', 'Maple Creek');
INSERT INTO TournamentCourse VALUES (1, 1, 1), (2, 2, 2);
INSERT INTO CourseTee VALUES
(1, 1, 'Blue', 1, 72.4, 131, 36.1, 129, 36.3, 133),
(2, 1, 'Red', 2, 73.8, 127, 36.8, 125, 37.0, 129),
(3, 2, 'White', 1, 70.2, 124, 35.0, 122, 35.2, 126),
(4, 2, 'Gold', 2, 71.6, 121, 35.7, 119, 35.9, 123);
CREATE TEMP TABLE H (CourseID, Hole, Length, Par, Handicap);
INSERT INTO H VALUES
(1, 1, 395, 4, 7), (1, 2, 412, 4, 3), (1, 3, 168, 3, 17), (1, 4, 534, 5, 1), (1, 5, 371, 4, 11), (1, 6, 402, 4, 5),
(1, 7, 154, 3, 15), (1, 8, 388, 4, 9), (1, 9, 511, 5, 13), (1, 10, 405, 4, 8), (1, 11, 182, 3, 14), (1, 12, 547, 5, 2),
(1, 13, 366, 4, 10), (1, 14, 421, 4, 4), (1, 15, 379, 4, 12), (1, 16, 141, 3, 18), (1, 17, 502, 5, 6), (1, 18, 418, 4, 16),
(2, 1, 352, 4, 9), (2, 2, 488, 5, 3), (2, 3, 147, 3, 17), (2, 4, 371, 4, 1), (2, 5, 340, 4, 11), (2, 6, 162, 3, 15),
(2, 7, 389, 4, 5), (2, 8, 476, 5, 7), (2, 9, 333, 4, 13), (2, 10, 361, 4, 10), (2, 11, 398, 4, 2), (2, 12, 171, 3, 16),
(2, 13, 495, 5, 4), (2, 14, 344, 4, 12), (2, 15, 139, 3, 18), (2, 16, 376, 4, 6), (2, 17, 358, 4, 14), (2, 18, 482, 5, 8);
-- women's tees play the same holes about 15% shorter
INSERT INTO CourseHole SELECT T.CourseTeeID, H.Hole, CASE T.Gender WHEN 1 THEN H.Length ELSE CAST(round(H.Length * 0.85) AS INTEGER) END, H.Par, H.Handicap
  FROM H INNER JOIN CourseTee T ON T.CourseID = H.CourseID;
INSERT INTO TournamentTee VALUES (1, 1, 1), (2, 1, 2), (3, 2, 3), (4, 2, 4);
INSERT INTO TournamentRound VALUES (1, 1, 1), (2, 1, 2), (3, 2, 1), (4, 2, 2);
-- one row per player round: ID, round, tournament tee, player, side, index, days ago, hole scores (one digit
-- each, from the first hole of the side played), the hole marked X (0 none)
CREATE TEMP TABLE R (ID, Rnd, Tee, Player, Side, HI, Days, Scores, X);
INSERT INTO R VALUES
(1, 1, 1, 'Adams', 0, 4.2, 30, '444544344435454366', 0),
(2, 1, 1, 'Baker', 0, 8.1, 30, '445454345535544354', 0),
(3, 1, 1, 'Clark', 0, 11.5, 30, '543654455547546355', 0),
(4, 1, 1, 'Davis', 0, 14.0, 30, '452655546546665445', 0),
(5, 1, 1, 'Evans', 0, 17.3, 30, '575545255437444555', 7),
(6, 1, 1, 'Foster', 0, 6.6, 30, '454644357435444344', 0),
(7, 1, 1, 'Grant', 0, 12.9, 30, '455655437556444444', 0),
(8, 1, 1, 'Hughes', 0, 19.4, 30, '443434344645444377', 0),
(9, 1, 2, 'Irwin', 0, 9.8, 30, '443544444635434565', 0),
(10, 1, 2, 'Jones', 0, 15.2, 30, '443756347757654453', 0),
(11, 2, 1, 'Adams', 0, 4.2, 29, '343664467435445464', 0),
(12, 2, 1, 'Baker', 0, 8.1, 29, '553655445536644564', 0),
(13, 2, 1, 'Clark', 0, 11.5, 29, '445646555534655556', 0),
(14, 2, 1, 'Davis', 0, 14.0, 29, '643545345636564565', 0),
(15, 2, 1, 'Evans', 0, 17.3, 29, '534536356536564454', 0),
(16, 2, 1, 'Foster', 0, 6.6, 29, '543654445535455464', 0),
(17, 2, 1, 'Grant', 0, 12.9, 29, '565545345547455376', 0),
(18, 2, 1, 'Hughes', 0, 19.4, 29, '473676356435535444', 0),
(19, 2, 2, 'Irwin', 0, 9.8, 29, '543756344535455355', 0),
(20, 2, 2, 'Jones', 0, 15.2, 29, '553455366637465366', 0),
(21, 2, 1, 'Kelly', 1, 10.4, 29, '444544245', 0),
(22, 2, 1, 'Lewis', 0, NULL, 29, '453644244545564555', 0),
(23, 3, 3, 'Adams', 1, 4.2, 14, '553563565', 0),
(24, 3, 3, 'Morris', 1, 9.0, 14, '452444454', 0),
(25, 3, 3, 'Nolan', 1, 13.7, 14, '674443555', 0),
(26, 3, 3, 'Owens', 1, 21.0, 14, '486546453', 0),
(27, 3, 4, 'Parker', 1, 11.1, 14, '464452454', 0),
(28, 3, 4, 'Quinn', 1, 18.6, 14, '343454565', 0),
(29, 4, 3, 'Adams', 2, 4.2, 7, '543744536', 0),
(30, 4, 3, 'Morris', 2, 9.0, 7, '554643456', 0),
(31, 4, 3, 'Nolan', 2, 13.7, 7, '655653345', 0),
(32, 4, 3, 'Owens', 2, 21.0, 7, '464654537', 0),
(33, 4, 4, 'Parker', 2, 11.1, 7, '554644445', 4),
(34, 4, 3, 'Reed', 0, 7.5, 7, '554643465553544444', 0);
-- the course handicap from the index and the slope of the side played
INSERT INTO TournamentPlayerRound SELECT R.ID, R.Rnd, R.Tee, R.Player, R.Side, R.HI,
  CAST(round(R.HI * CASE R.Side WHEN 0 THEN CT.Slope18 WHEN 1 THEN CT.SlopeFront9 / 2.0 ELSE CT.SlopeBack9 / 2.0 END / 113) AS INTEGER),
  date('now', '-' || R.Days || ' days')
  FROM R INNER JOIN TournamentTee TT ON TT.TournamentTeeID = R.Tee INNER JOIN CourseTee CT ON CT.CourseTeeID = TT.CourseTeeID;
WITH RECURSIVE N(Hole) AS (SELECT 1 UNION ALL SELECT Hole + 1 FROM N WHERE Hole < 18)
INSERT INTO TournamentPlayerRoundHole SELECT R.ID, N.Hole, CAST(substr(R.Scores, N.Hole, 1) AS INTEGER), N.Hole = R.X
  FROM R INNER JOIN N ON N.Hole <= length(R.Scores);
DROP TABLE H;
DROP TABLE R;
