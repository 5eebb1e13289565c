' Builds SQL script text that seeds the FormAlignment table, pairing each Id with an
' AlignmentMeasure string made of a form label and three zeroed measures. Neither method touches a
' database; each returns a whole transaction as text for the caller to execute.
' Create1099NecAlignment returns only the last insert of the full list, with the same Id 34 and
' the same value, so running both scripts against one table issues two inserts for Id 34.
Partial Public Class QueryBuilder

    ''' <summary>
    ''' Returns one script with 34 inserts, Ids 1 through 34 in order, where every row starts from
    ''' the same zero measures and only the label differs.
    ''' </summary>
    Public Shared Function CreateAlignmentList() As String

        ' Each AlignmentMeasure is one semicolon-separated field list: '1099-B;0.00 Line;0.00
        ' Column;0.00 Line' splits into the label 1099-B, then 0.00 Line, 0.00 Column and 0.00
        ' Line. The line breaks, indentation and the tab before the last insert are part of the
        ' literal but fall between statements, where SQL ignores whitespace. BEGIN TRANSACTION and
        ' COMMIT wrap all the rows so they are committed together.
        Return "BEGIN TRANSACTION;
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (1,'1096;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (2,'1098;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (3,'1098-E;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (4,'1098-T;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (5,'1099-A;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (6,'1099-B;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (7,'1099-C;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (8,'1099-CAP;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (9,'1099-DIV;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (10,'1099-G;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (11,'1099-INT;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (12,'1099-LTC;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (13,'1099-MISC;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (14,'1099-OID;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (15,'1099-PATR;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (16,'1099-Q;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (17,'1099-R;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (18,'1099-S;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (19,'1099-SA;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (20,'3921;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (21,'3922;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (22,'5498;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (23,'5498-ESA;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (24,'5498-SA;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (25,'W-2;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (26,'W-2C;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (27,'W-2G;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (28,'W-3;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (29,'W-3C;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (30,'1095-B;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (31,'1095-C;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (32,'1094-B;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (33,'1094-C;0.00 Line;0.00 Column;0.00 Line');
			        INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (34,'1099-NEC;0.00 Line;0.00 Column;0.00 Line');
                    COMMIT;"

    End Function

    ''' <summary>
    ''' Returns a one-row script for the 1099-NEC label, wrapped in its own transaction like the
    ''' full list.
    ''' </summary>
    Public Shared Function Create1099NecAlignment() As String

        ' The Id and value must stay identical to Id 34 in CreateAlignmentList, or the two scripts
        ' would seed different data for the same label.
        Return "BEGIN TRANSACTION;
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (34,'1099-NEC;0.00 Line;0.00 Column;0.00 Line');
                    COMMIT;"

    End Function


End Class
