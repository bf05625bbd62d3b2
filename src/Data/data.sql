-- Sample DSM data file data.vca (DSM-IV keys, as in DSM.loadDSM4_Dic, then DSM-5 keys, as in DSM.loadDSM5_Dic,
-- under roots of their own): the build turns it into an SQLite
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

-- DSM-5 (a DSM5 file's picker, DSM5_dev)
-- Axe 1 : Troubles cliniques (DSM-5)
INSERT INTO Tbl_Noeuds VALUES ('3_', '0_', 'ZzhjoJlqP3HEB8UGumda/Y0EFzk8Wol0l1tw7nPAnwykikVODDm3VlOZNUpVek7R6P9NY7XzKIolj1yXGkL41pPlUTolOuQY', NULL);
-- Troubles anxieux
INSERT INTO Tbl_Noeuds VALUES ('3_01', '3_', '7DEeN3In/RXXvSUwUtTTi4nEalbtRPahfMayKjfkPlyXW/NI79rA4w==', NULL);
-- F41.0 Trouble panique
INSERT INTO Tbl_Noeuds VALUES ('3_01_01', '3_01', 'WRTrLUGvwdgoeUSaETU3bTFzHnRLgbcM11dl1HoPdfFZXGtAKWK2cmiScPHFf2Wu', 50);
-- F41.1 Anxiété généralisée
INSERT INTO Tbl_Noeuds VALUES ('3_01_02', '3_01', 'WRTrLUGvwdiDA2hAEiHKdy26TeSKIZi5TNUMNz/RdHvmESGtzoBAJ/e2iXi2mCBVGVqc9YP0nco=', 52);
-- Troubles dépressifs
INSERT INTO Tbl_Noeuds VALUES ('3_02', '3_', '7DEeN3In/RXXvSUwUtTTi4ef56lwRV6WYrcUKFwIXLRfodB1nOTFjQ==', NULL);
-- F32.9 Trouble dépressif caractérisé
INSERT INTO Tbl_Noeuds VALUES ('3_02_01', '3_02', 'v4zlo90ISydkxjmv7JThtSLvDY8fcVA9bEas7p7ppx3D1LBoWovCi903JlhgStfFCpJfvw01SZgJdC1omTn1l2TqAJQ8HzSU', 41);
-- Troubles bipolaires et apparentés
INSERT INTO Tbl_Noeuds VALUES ('3_03', '3_', '7DEeN3In/RXXvSUwUtTTi6ttTe4wBlt8WYqSXWBeipPNKKo2nFoK9lqz8V2mUH/Yu7SbOKqvi8uCM5mv358TRNqvAMb9XlWR', NULL);
-- F31.81 Trouble bipolaire de type II
INSERT INTO Tbl_Noeuds VALUES ('3_03_01', '3_03', 'kWmlFvZX7WMjZVMcM0rL5GqXrhOPXbdbUL6G3i04Lh+PG53RxvIxaz+cMcI8sNrh6kW2lv2Z3ljoDFVSpQYJH2loSWYOZY8r', 34);
-- Axe 2 : Troubles de la personnalité (DSM-5)
INSERT INTO Tbl_Noeuds VALUES ('4_', '0_', 'ZzhjoJlqP3GN9R3eXMoV6lOIoajMhu2ybXc5zoJGNGGFdH3CHaX9NCSf9ACJRqaYVcjl1hhl2Ztp/QB9xTGG5WQvTx8z3QNDLROWuEQhTK55bbZM7EcaLA==', NULL);
-- Troubles de la personnalité
INSERT INTO Tbl_Noeuds VALUES ('4_01', '4_', '7DEeN3In/RXXvSUwUtTTiwqP5WtdnMeP064smqT51sjiSwf7/JKfhIATWBUgbYwu7oHDUsDO4WE=', NULL);
-- F60.3 Personnalité borderline
INSERT INTO Tbl_Noeuds VALUES ('4_01_01', '4_01', 'wh8M7pnyI3KfrhkElvRCxfrixkLYPAu8inzYUd7WcaqGmOL/C66b/KWZ+dRn0yDaMWOIq7o9nf/2kNqRynAORg==', 168);
-- F60.6 Personnalité évitante
INSERT INTO Tbl_Noeuds VALUES ('4_01_02', '4_01', 'wh8M7pnyI3JLUvmTwgBlhu4tPGRXsRAtX3Y7uUvG2gam9XudcwbL0DOgRQy0GV45rMCaB63BNGk=', 171);

-- Trouble panique | Attaques de panique récurrentes et inattendues. | Au moins une attaque est suivie d'un mois de crainte persistante ou d'évitement. | F41.0
INSERT INTO Tbl_Diagnostics VALUES (50, 'F41.0', '7DEeN3In/RUR5I00IZyojUsN+vnQDlZPr/uoqI/ZxYw=', 'vQZmW/4YhXwVL64ODYwdUpqINtUVvjzOgGySggp1hai01VPF95/KNlNJyfYjOHaWcZIh7mUarmH6Kuts0lslwdZ5QiljBxbgBkvXVt3lLd8i5lqXotnahxUcGejxVL3+', 'WFMEdbqI8p0eqxYc+mMwsfRYQ9v6UULI0tbkNmF67KKKkKoJvKnUqDTDvCXd2r44MKXPUMTbqCqKKSZxmj4rRDX4Mj95373vZz2iFgBLW6iHwUlePOeHkfnKFWC+3pRgsv2vp7czDi5H3Ua9xLDu/qzdnLTKG32acUyY8gX/YBzN0OtdSx4ml9HlDeC42gLLGZlBUKpMEMPOWBKiTYX+s38yCsb3EMCz');
-- Anxiété généralisée | Anxiété et soucis excessifs la plupart du temps pendant au moins six mois. | Les soucis sont difficiles à contrôler et s'accompagnent de tension, de fatigue ou d'irritabilité. | F41.1
INSERT INTO Tbl_Diagnostics VALUES (52, 'F41.1', 'Tdj0G2Ozn3CgEY9pjhI1wjjOV1nDHIp0hNcFjQjB/nslWm/g1ASx1Q==', 'Tdj0G2Ozn3CgEY9pjhI1wrtY9UCRYHb4YkXIFx9bKF/c72YxvjSAH7waC5PMxnLFmM+wybMIpucizJY9Jfo51bxbSuI3cX8qmtuVjG+jp9grlV4gfAPwb4+4GZA3B2N931Qmt5jj7aNVYourjmZzVs3QPvFtbpCQb/G/9P1Cg2CPmfz7Q7p6p4QXl/1HGp5wTVrfCCL9NIU=', 'TE4S9IXr/ysYPDAlXx/Ei4Tlc8JeOKcn1DdghIQZSyod/jqe8oV8xXEnX2fmWvgIFyJbjTBJrIaN2okLrIq9q67noUcmjKhVhJ5nAf5hVWdc4pqSpUpljRHdbK6cPT3/D7UxjKk1P6E/tb9bS6MDHGPj2rpfhIRwgptmYAHys4Z4ewm43IxPu8q2RPU+p6h05msT2/BcS19qL27lww3hZQDbaf0wRNOb/Uz4MjAUKC1mKG+C+vBbKE2D0Bx0vbEFX0yypa9OrdE=');
-- Trouble dépressif caractérisé | Humeur dépressive ou perte d'intérêt presque tous les jours pendant au moins deux semaines. | Au moins cinq symptômes dépressifs, avec une souffrance ou une altération du fonctionnement. | F32.9
INSERT INTO Tbl_Diagnostics VALUES (41, 'F32.9', '7DEeN3In/RUR5I00IZyojfvnqONIfITR4BRuHvysFtJq8L/jU6Gzw9FyoELJDdGCeK5Z/lZcocSg3LiOHZKCWw==', 'VgawHq+Xi1uwk+osNt8D0psn8bBj+g3Zwh/0yrfYgyI25uOB+0MDONTGHJW9EPZo/M9J7UVW3Hexdx3G4ZCQt3G0ZftfvAqn2zQFaPAu9B4urMvEu1JiiWWrErT83wXY9zgBeHB2zYp2bMe/WOQdCd0DlcTR2E7zigCykhTGaVPVZ2k/qoxxTlF7oPo13IUfK14Mme2pm6MMRZ7RUTakDSM5nOgNKi6lorbl0OZaFVIAPON0Getx7w==', 'WFMEdbqI8p0eqxYc+mMwsbNt6BCbAEpSPeUa4aiGzli+CYJKkweoLsxBXhE/ffnbuC7y4sYRcMTQcKrsaasBOfgojvAA4Ghi/DycyKG9vKCV4GwGDbHxmhk038uiGoYltj3x/Jt4HowH6UEoGJtzyEQitvAfXmh8cqwHFIG9jm00x/7pG2Goj2r/UHx2Pfi33bUhUraQYHuS+wlBH0mAqICNHu7UOrEGWHV5M/AJXO0LRThYUatvPqy/dtvUNMtZ');
-- Trouble bipolaire de type II | Au moins un épisode hypomaniaque et un épisode dépressif caractérisé. | Aucun épisode maniaque. | F31.81
INSERT INTO Tbl_Diagnostics VALUES (34, 'F31.81', '7DEeN3In/RUR5I00IZyojQ4WVmKWF0gWAqsZXRWSiHKfm5XKPzUnC43kGnlxQV4JFoWJbbHrZzggRr5hAdWxzA==', 'WFMEdbqI8p0eqxYc+mMwsZf/5F0lVimn50vRXsrkFeO764zgk80icZd1nJEu9eAn/m53JrEdTEwA0+8vsLpn5YHNG1BhFcemcnGrWeQBlXeW4wghhjgCwRgYJ3fbjvihc1ezAJTnYG0iX50qERmpFYeERtje5U8og7aXOG29noiaf7nFbJd3c/m2092gZylU', 'l7Zrt4ybIUsXH5ua5Nk79xmKfb1OuGNqu2OHJEDdzOHJzMKl05fXXaJc6WVACIA6');
-- Personnalité borderline | Instabilité des relations, de l'image de soi et des affects ; impulsivité. | Début à l'âge adulte, dans des contextes divers. | F60.3
INSERT INTO Tbl_Diagnostics VALUES (168, 'F60.3', 'kxYLB5c7IOeoJgfkOCu0rY++aLrO4piUzwK8ea91yq6ATuMJayWYSNpS/L8dnTho', 'M0aA1u8X3WADct8d1f+b5wLJ8WaxcmX5wx0Jb3TUP2BUHb+lOjDVfWuiGZJM0CpVtQoma4rt06V9kOCKnUEfB5AE6aM05Dfo3ec9cKv1MNg+jjzfQgLfvPFtZeP+We07K6V2UVa0QONSM5DcLvRNaqX1y7vEBtW/+jjSRcJi4P4AiNDI1P3qyKedK5k+s9A/SSJfVf+h7Eg=', 'PrDzg0CsSOtNPjrtqkXNHN8dXcu2yKCK13SVrZauRJKispXqJq4zSIQHCoHfjoK3QfftGCHvJh7TQZ5+oXxDoZfYfndk6OIpig7CFOWnIzJi6MLTzAnbarpQ/gcOTuYL8Ujh0wXx7OI=');
-- Personnalité évitante | Inhibition sociale, sentiment d'infériorité, hypersensibilité au jugement. | Début à l'âge adulte, dans des contextes divers. | F60.6
INSERT INTO Tbl_Diagnostics VALUES (171, 'F60.6', 'kxYLB5c7IOeoJgfkOCu0rY++aLrO4piUSZim+saIqTxISmXvJxwVQwpIVHYZnB6Y', 'gPCUS6oTPqxbb2duBn3sAKyZd2vMohXOerhHu9KFvMoQZOmXHf0rdnshI5yrFjcOMjKQyVulBxk5+E58uDyr22o8oZVtjIiR/I5rye/Y3xtf6AMBMCxFw0mVGc/ZS2gEeabz/rMEFS0rrPalGCBzS8WBX00Gt1kerNuCbwd3PhySPHyW97bRHhQ5A1WQoXpiqnH0j6bmXLk=', 'PrDzg0CsSOtNPjrtqkXNHN8dXcu2yKCK13SVrZauRJKispXqJq4zSIQHCoHfjoK3QfftGCHvJh7TQZ5+oXxDoZfYfndk6OIpig7CFOWnIzJi6MLTzAnbarpQ/gcOTuYL8Ujh0wXx7OI=');
