-- Sample DSM data file data.vca (DSM-IV keys, as in DSM.loadDSM4_Dic): the build turns it into an SQLite
-- file with the sqlite3 CLI, like cab.sql. No MSysPassword table: it opens with any password.
-- Nom_Noeud, Diagnostic, Notes and Descriptif hold enigma.Encoding of the text shown in the comment.
-- Roots have ID_NoeudParent '0_'; the 5th character of a root's name is the axis (1, 2); a node with a
-- Cle_Code is a diagnosis.
CREATE TABLE Tbl_Noeuds (ID_Noeud TEXT(20) PRIMARY KEY, ID_NoeudParent TEXT(20), Nom_Noeud LONGTEXT, Cle_Code INTEGER);
CREATE TABLE Tbl_Diagnostics (Cle_Code INTEGER PRIMARY KEY, Code_DSM4 TEXT(20), Diagnostic LONGTEXT, Notes LONGTEXT, Descriptif LONGTEXT);

-- Axe 1 : Troubles cliniques
INSERT INTO Tbl_Noeuds VALUES ('1_', '0_', 'ZzhjoJlqP3HEB8UGumda/Y0EFzk8Wol0l1tw7nPAnwykikVODDm3VlOZNUpVek7R1Vfda0U0Lpo=', NULL);
-- Troubles anxieux
INSERT INTO Tbl_Noeuds VALUES ('1_01', '1_', '7DEeN3In/RXXvSUwUtTTi4nEalbtRPahfMayKjfkPlyXW/NI79rA4w==', NULL);
-- 300.01 Trouble panique sans agoraphobie
INSERT INTO Tbl_Noeuds VALUES ('1_01_01', '1_01', 'iaiZsOuhR/1C05BkT2P57y893MR+wt/qSUERF7HtJrqz3Pc0SibfOd3vnQtAaNlPosjjI13oX0PQFGSLZNpKr7Wr33705Le1ve6H0eLmgwY=', 254);
-- 300.23 Phobie sociale
INSERT INTO Tbl_Noeuds VALUES ('1_01_02', '1_01', 'iaiZsOuhR/0BHEuBowFo39mTKifTuzPKn6Oa3tYM/smvx8ceiHZ+++M5eXgN06eY', 258);
-- 300.02 Anxiété généralisée
INSERT INTO Tbl_Noeuds VALUES ('1_01_03', '1_01', 'iaiZsOuhR/3GNyR3B8kEmyUVw/uPqWMxGeQlfV4Gm82kRRBn+kdR1bkyP3NDOuFxKA3v21Ielxs=', 262);
-- Troubles de l'humeur
INSERT INTO Tbl_Noeuds VALUES ('1_02', '1_', '7DEeN3In/RXXvSUwUtTTiwqP5WtdnMePvEBEu3Fd+FVycNuh9NGYcfLfBtbMaJmJ', NULL);
-- 296.89 Trouble bipolaire II
INSERT INTO Tbl_Noeuds VALUES ('1_02_01', '1_02', 'eOUFHD/5bjvguaWbt3BHm8FHaw5t//RxIs+6gd26EqsM4RAxSo8lTS9uwWB0hK7Yto4YlzwXQX0=', 248);
-- 301.13 Trouble cyclothymique
INSERT INTO Tbl_Noeuds VALUES ('1_02_02', '1_02', 'mLC1Fx0cCVrKqtGHxT2u/aJXR9hq1vrhHJ4QKlh9Nz83yDGzsmVV5hcWXe8dFtSWYi19fg7RForwBb1EqU1npw==', 249);
-- Axe 2 : Troubles de la personnalité
INSERT INTO Tbl_Noeuds VALUES ('2_', '0_', 'ZzhjoJlqP3GN9R3eXMoV6lOIoajMhu2ybXc5zoJGNGGFdH3CHaX9NCSf9ACJRqaYVcjl1hhl2Ztp/QB9xTGG5egc7FAMP2Hs', NULL);
-- Troubles de la personnalité
INSERT INTO Tbl_Noeuds VALUES ('2_01', '2_', '7DEeN3In/RXXvSUwUtTTiwqP5WtdnMeP064smqT51sjiSwf7/JKfhIATWBUgbYwu7oHDUsDO4WE=', NULL);
-- 301.83 Personnalité borderline
INSERT INTO Tbl_Noeuds VALUES ('2_01_01', '2_01', 'mLC1Fx0cCVptNHbJS7l1qRxtI9y+n700SJGN67C4Pf1xHp1+wvIj+ntdR1rZwhY6LUTgwwBMhXz8svuAZXTCsA==', 397);
-- 301.82 Personnalité évitante
INSERT INTO Tbl_Noeuds VALUES ('2_01_02', '2_01', 'mLC1Fx0cCVo+k5mxzfwWYgZqExZ/xNoxInqodSXnj3K+g8sweU379yg1syNP1HdmOfuHZJOevUxtMFm5n3fnGg==', 400);

-- Trouble panique sans agoraphobie | Attaques de panique récurrentes et inattendues. | Au moins une attaque est suivie d'un mois de crainte persistante d'en avoir d'autres. | 300.01
INSERT INTO Tbl_Diagnostics VALUES (254, '300.01', '7DEeN3In/RUR5I00IZyojUsN+vnQDlZPnvj/Vy5qd4DOOxo4xqo2qTJwmMf26vvSNt4Ew6TYFRM3qjM0jKdQPzh+VMBwrD1+', 'vQZmW/4YhXwVL64ODYwdUpqINtUVvjzOgGySggp1hai01VPF95/KNlNJyfYjOHaWcZIh7mUarmH6Kuts0lslwdZ5QiljBxbgBkvXVt3lLd8i5lqXotnahxUcGejxVL3+', 'WFMEdbqI8p0eqxYc+mMwsfRYQ9v6UULI0tbkNmF67KKKkKoJvKnUqDTDvCXd2r44MKXPUMTbqCqKKSZxmj4rRDX4Mj95373vZz2iFgBLW6iHwUlePOeHkfnKFWC+3pRgsv2vp7czDi5H3Ua9xLDu/qzdnLTKG32acUyY8gX/YByBHCHtHIiX+raLzF57ABwCuhMW4cSRPAJc0wQkztgqQ2uizhqddcDhIGCS+57FpKs=');
-- Phobie sociale | Peur persistante des situations sociales ou de performance. | L'exposition provoque de l'anxiété ; les situations sont évitées ou vécues avec détresse. | 300.23
INSERT INTO Tbl_Diagnostics VALUES (258, '300.23', 'VDEd44Mya/yC42juU54c26E0mEQ6bRIbq66ONhRZuaQ=', '72WV/0Yw7aqOztTN6e084x5gSqZhsm/j5FS7IpOU4wz8OzCOBEQ2Kilw+4TQxDDAUNhgoHiV2JIni7vFfd8f4ExCMapUvdXoOCVf+PoPHjv6kxF8aECn5PjKibPmnDN2kvpeRtRncYL/fAZB9pSORSvK2qZghka6', 'BeYg5MeOyET8KMN2wTw9x8LrbhYqN1HdOrcs4j9AxxH+PMTUsmHeeICzDw9ERs8yMpJqX42LbYSfuURr312XJrRifKeH4zRNFX1i3e4UBQ4JohlD01npiUEjz/u9nLVytxxyyrl+HHA6G2g/G3qV7JTTRHu0xgk1c/dDjp7mBfEdLgr9sUmkAMOwSIpXmqeRhOxTysyBita/RxHhEgfbSCkThdrV4HyPFfms0smDpnDVRtW/5GVbTw==');
-- Anxiété généralisée | Anxiété et soucis excessifs depuis au moins six mois. | Les soucis sont difficiles à contrôler : agitation, fatigue, troubles du sommeil. | 300.02
INSERT INTO Tbl_Diagnostics VALUES (262, '300.02', 'Tdj0G2Ozn3CgEY9pjhI1wjjOV1nDHIp0hNcFjQjB/nslWm/g1ASx1Q==', 'Tdj0G2Ozn3CgEY9pjhI1wrtY9UCRYHb4YkXIFx9bKF/c72YxvjSAH7waC5PMxnLFmM+wybMIpudAtIM61CFwuHzrQ4tIdVsNyYNsBIck/c1kgpBxhWfrwo6WrcW7eQUCUME1thbr1DIjbA4LxqSS0A==', 'TE4S9IXr/ysYPDAlXx/Ei4Tlc8JeOKcn1DdghIQZSyod/jqe8oV8xXEnX2fmWvgIFyJbjTBJrIaN2okLrIq9q67noUcmjKhVh7QyFfbwXFEZIG6+FSQlfCcFGa+QFQK+DDzFonJgibY181cQeH7uyluF5QW99Z1cfpSag/iXn5DoP/4ob7o8rD68O0gsDhPp6gygOJOmL4cr3TF5M5coBYxeBQNaGwrl');
-- Trouble bipolaire II | Episodes dépressifs majeurs et au moins un épisode hypomaniaque. | Aucun épisode maniaque ni mixte. | 296.89
INSERT INTO Tbl_Diagnostics VALUES (248, '296.89', '7DEeN3In/RUR5I00IZyojQ4WVmKWF0gWAqsZXRWSiHJGu9n9E1NOGJ5+uMue+XTY', '7v+RnOTA7cgRhkNVcLDD0dwSDA3UIiubTpgC40qxZk5/jj58N4JFjCj2M64j+sfqd2SQpAt8p17Rk8G3TmWgdWKMrexmw8FbOg/t3LsGkN8b28Q/lb515iNFzBN+Jc1/7q0CCuF7YEGmadmGtJ8adud1l1hOYVxeGuzaEx7nL1TtkUSQv5D3fw==', 'l7Zrt4ybIUsXH5ua5Nk79xmKfb1OuGNqu2OHJEDdzOHJzMKl05fXXUGSBS56AEDaOljftv1/YBMISfCCjXmmMGwBTylvV2JC');
-- Trouble cyclothymique | Périodes hypomaniaques et dépressives pendant au moins deux ans. | Les symptômes ne remplissent pas les critères d'un épisode majeur. | 301.13
INSERT INTO Tbl_Diagnostics VALUES (249, '301.13', '7DEeN3In/RUR5I00IZyojYhYQZdLqhvqUTTDlnGzQad0ZkpLh3VHzQ0xgnmqYCXs', 'utk+1pASRgMw6NYT7f2sj9/x0hmOwQonoaAQENFPpDWqV5H8QfREQ+4owtVtACcCL2k6crI2nOTgRKGI7jUo3eUjTn+4yyDojJNY1/2nnKEWBnKBr3jiHjw0SpUTeHGOVY1PHR0FpgJtUYUTS5FFMYLuknn2OvQCpZTJPZ9Rvc2/yX+umE2t2A==', 'TE4S9IXr/yvOIImn1cRYhS5uhCbz9CJuFxpd1cyzK/srpM8/WtYZzqimEPvB3kZiXyuwxdWJgWFp2YKs1r6Lo9iuxAgVBFiBoUwFw/pICjFGeFITZ4vIdnwu3lNE+rYuxdakeKaFpa5DlVagygi6Q5g3uy9Rb7VtQXL4xfO35fmaELWBQZGAqw==');
-- Personnalité borderline | Instabilité des relations, de l'image de soi et des affects ; impulsivité. | Début à l'âge adulte, dans des contextes divers. | 301.83
INSERT INTO Tbl_Diagnostics VALUES (397, '301.83', 'kxYLB5c7IOeoJgfkOCu0rY++aLrO4piUzwK8ea91yq6ATuMJayWYSNpS/L8dnTho', 'M0aA1u8X3WADct8d1f+b5wLJ8WaxcmX5wx0Jb3TUP2BUHb+lOjDVfWuiGZJM0CpVtQoma4rt06V9kOCKnUEfB5AE6aM05Dfo3ec9cKv1MNg+jjzfQgLfvPFtZeP+We07K6V2UVa0QONSM5DcLvRNaqX1y7vEBtW/+jjSRcJi4P4AiNDI1P3qyKedK5k+s9A/SSJfVf+h7Eg=', 'PrDzg0CsSOtNPjrtqkXNHN8dXcu2yKCK13SVrZauRJKispXqJq4zSIQHCoHfjoK3QfftGCHvJh7TQZ5+oXxDoZfYfndk6OIpig7CFOWnIzJi6MLTzAnbarpQ/gcOTuYL8Ujh0wXx7OI=');
-- Personnalité évitante | Inhibition sociale, sentiment d'infériorité, hypersensibilité au jugement. | Début à l'âge adulte, dans des contextes divers. | 301.82
INSERT INTO Tbl_Diagnostics VALUES (400, '301.82', 'kxYLB5c7IOeoJgfkOCu0rY++aLrO4piUSZim+saIqTxISmXvJxwVQwpIVHYZnB6Y', 'gPCUS6oTPqxbb2duBn3sAKyZd2vMohXOerhHu9KFvMoQZOmXHf0rdnshI5yrFjcOMjKQyVulBxk5+E58uDyr22o8oZVtjIiR/I5rye/Y3xtf6AMBMCxFw0mVGc/ZS2gEeabz/rMEFS0rrPalGCBzS8WBX00Gt1kerNuCbwd3PhySPHyW97bRHhQ5A1WQoXpiqnH0j6bmXLk=', 'PrDzg0CsSOtNPjrtqkXNHN8dXcu2yKCK13SVrZauRJKispXqJq4zSIQHCoHfjoK3QfftGCHvJh7TQZ5+oXxDoZfYfndk6OIpig7CFOWnIzJi6MLTzAnbarpQ/gcOTuYL8Ujh0wXx7OI=');
