''' <summary>
''' Decides whether a candidate field name is one of a fixed list of SQL keywords and type names.
''' The single function upper-cases its argument and compares it against Case lists grouped by first
''' letter, all of which lead to the same result of 1, with anything else giving 0. When a match is
''' found it also warns the user in a modal dialog before returning. Callers therefore receive a
''' flag to test, and for a reserved word the user has already been told why the field was refused.
''' </summary>
Module ReservedWords
    ''' <summary>
    ''' Returns a Byte flag rather than a Boolean: 1 means the word is reserved, 0 means it is not.
    ''' The result is kept in the implicit return variable chkReservedWords, which is read again
    ''' after the Select Case to decide whether to show the warning.
    ''' </summary>
    Public Function chkReservedWords(ByVal strWord As String) As Byte
        ' Upper-casing first makes the match case-insensitive, so "select" and "Select" both
        ' become "SELECT" and return 1. Nothing is trimmed, so " select" with a leading space
        ' falls through to Case Else and returns 0.
        Select Case UCase(strWord)
            ' The lists are split by first letter only for readability. Every branch except Case
            ' Else assigns 1, so the branch a word sits in does not change the result. Entries
            ' that contain a space match only that exact spacing, so "alter table" gives 1 but
            ' "ALTER  TABLE" with two spaces gives 0.
            Case "ABORT", "ABSOLUTE", "ACCESS", "ACCESSED", "ACCESSIBLE", "ACCOUNT", "ACTION", "ACTIVATE",
                 "ADD", "ADMIN", "ADMINDB", "ADMINISTER", "ADMINISTRATOR", "ADVISE", "ADVISOR", "AFTER",
                 "ALGORITHM", "ALIAS", "ALL", "ALLOCATE", "ALLOW", "ALPHANUMERIC", "ALTER", "ALTER TABLE",
                 "ANALYZE", "AND", "ANY", "ARE", "ARRAY", "AS", "ASC", "ASENSITIVE", "ASSERTION", "AT",
                 "AUDIT", "AUTHID", "AUTHORIZATION", "AUTOINCREMENT", "AVG"
                chkReservedWords = 1
            Case "BEFORE", "BEGIN", "BETWEEN", "BIGINT", "BINARY", "BINARY_INTEGER", "BIT", "BIT_LENGTH",
                 "BLOB", "BODY", "BOOLEAN", "BOTH", "BULK", "BY", "BYTE"
                chkReservedWords = 1
            Case "CALL", "CASCADE", "CASCADED", "CASE", "CAST", "CATALOG", "CHANGE", "CHAR", "CHAR_BASE",
                 "CHAR_LENGTH", "CHARACTER", "CHARACTER_LENGTH", "CHECK", "CLOSE", "CLUSTER", "CLUSTERED",
                 "COALESCE", "COLLATE", "COLLATION", "COLLECT", "COLUMN", "COMMENT", "COMMIT", "COMP",
                 "COMPRESS", "COMPRESSION", "CONDITION", "CONNECT", "CONNECTION", "CONSTANT", "CONSTRAINT",
                 "CONSTRAINTS", "CONTAINER", "CONTAINS", "CONTINUE", "CONVERT", "CORRESPONDING", "COUNT",
                 "COUNTER", "CREATE", "CROSS", "CURRENCY", "CURRENT", "CURRENT_DATE", "CURRENT_TIME",
                 "CURRENT_TIMESTAMP", "CURRENT_USER", "CURRVAL", "CURSOR"
                chkReservedWords = 1
            Case "DATABASE", "DATABASES", "DATE", "DATETIME", "DAY", "DAY_HOUR", "DAY_MICROSECOND",
                 "DAY_MINUTE", "DAY_SECOND", "DEALLOCATE", "DEC", "DECIMAL", "DECLARE", "DEFAULT",
                 "DEFERRABLE", "DEFERRED", "DELAYED", "DELETE", "DESC", "DESCRIBE", "DESCRIPTOR",
                 "DETERMINISTIC", "DIAGNOSTICS", "DISALLOW", "DISCONNECT", "DISTINCT", "DISTINCTROW", "DIV",
                 "DO", "DOMAIN", "DOUBLE", "DROP", "DUAL"
                chkReservedWords = 1
            Case "EACH", "ELSE", "ELSEIF", "ELSIF", "ENCLOSED", "END", "END-EXEC", "EQV", "ESCAPE", "ESCAPED",
                 "EXCEPT", "EXCEPTION", "EXCLUSIVE", "EXCLUSIVECONNECT", "EXEC", "EXECUTE", "EXISTS", "EXIT",
                 "EXPLAIN", "EXTENDS", "EXTERNAL", "EXTRACT"
                chkReservedWords = 1
            Case "FETCH", "FILE", "FIRST", "FLOAT", "FLOAT4", "FLOAT8", "FOR", "FORALL", "FORCE", "FOREIGN",
                 "FOUND", "FROM", "FULL", "FULLTEXT", "FUNCTION", "FALSE"
                chkReservedWords = 1
            Case "GENERAL", "GET", "GLOBAL", "GO", "GOTO", "GRANT", "GROUP", "GUID"
                chkReservedWords = 1
            Case "HAVING", "HEAP", "HIGH_PRIORITY", "HOUR", "HOUR_MICROSECOND", "HOUR_MINUTE", "HOUR_SECOND"
                chkReservedWords = 1
            Case "IDENTIFIED", "IDENTITY", "IEEEDOUBLE", "IEEESINGLE", "IF", "IGNORE", "IMAGE", "IMMEDIATE",
                 "IMP", "IN", "INCREMENT", "INDEX", "INDEXCREATEDB", "INDICATOR", "INFILE", "INITIAL",
                 "INITIALLY", "INNER", "INOUT", "INPUT", "INSENSITIVE", "INSERT", "INSERT INTO", "INT", "INT1",
                 "INT2", "INT3", "INT4", "INT8", "INTEGER", "INTEGER2", "INTEGER4", "INTERFACE", "INTERSECT",
                 "INTERVAL", "INTO", "IS", "ISOLATION", "ITERATE"
                chkReservedWords = 1
            Case "JAVA", "JOIN"
                chkReservedWords = 1
            Case "KEY", "KEYS", "KILL"
                chkReservedWords = 1
            Case "LANGUAGE", "LAST", "LEADING", "LEAVE", "LEFT", "LEVEL", "LIKE", "LIMIT", "LIMITED", "LINEAR",
                 "LINES", "LOAD", "LOCAL", "LOCALTIME", "LOCALTIMESTAMP", "LOCK", "LOGICAL", "LOGICAL1", "LONG",
                 "LONGBINARY", "LONGBLOB", "LONGCHAR", "LONGTEXT", "LOOP", "LOW_PRIORITY", "LOWER"
                chkReservedWords = 1
            Case "MASK", "MASTER_SSL_VERIFY_SERVER_CERT", "MATCH", "MAX", "MAXEXTENTS", "MEDIUMBLOB",
                 "MEDIUMINT", "MEDIUMTEXT", "MEMO", "MIDDLEINT", "MIN", "MINUS", "MINUTE", "MINUTE_MICROSECOND",
                 "MINUTE_SECOND", "MLSLABEL", "MOD", "MODE", "MODIFIES", "MODIFY", "MODULE", "MONEY", "MONTH"
                chkReservedWords = 1
            ' "OCIROWID" and "OCTET_LENGTH" are listed in this N group rather than the O group.
            ' Because every listed branch yields 1, their placement has no effect on the result.
            Case "NAMES", "NATIONAL", "NATURAL", "NATURALN", "NCHAR", "NEW", "NEXT", "NEXTVAL", "NO",
                 "NO_WRITE_TO_BINLOG", "NOAUDIT", "NOCOMPRESS", "NOCOPY", "NONCLUSTERED", "NOT", "NOWAIT",
                 "NTEXT", "NULL", "NULLIF", "NUMBER", "NUMBER_BASE", "NUMERIC", "NVARCHAR", "OCIROWID",
                 "OCTET_LENGTH"
                chkReservedWords = 1
            Case "OF", "OFFLINE", "OLEOBJECT", "ON", "ONLINE", "ONLY", "OPAQUE", "OPEN", "OPERATOR", "OPTIMIZE",
                 "OPTION", "OPTIONALLY", "OR", "ORDER", "ORGANIZATION", "OTHERS", "OUT", "OUTER", "OUTFILE",
                 "OUTPUT", "OVERLAPS", "OWNERACCESS"
                chkReservedWords = 1
            Case "PACKAGE", "PAD", "PARAMETERS", "PARTIAL", "PARTITION", "PASSWORD", "PCTFREE", "PERCENT",
                 "PIVOT", "PLS_INTEGER", "POSITION", "POSITIVE", "POSITIVEN", "PRAGMA", "PRECISION", "PREPARE",
                 "PRESERVE", "PRIMARY", "PRIOR", "PRIVATE", "PRIVILEGES", "PROC", "PROCEDURE", "PUBLIC", "PURGE"
                chkReservedWords = 1
            Case "RAISE", "RANGE", "READ", "READ_ONLY", "READ_WRITE", "READS", "REAL", "RECORD", "REF",
                 "REFERENCES", "REGEXP", "RELATIVE", "RELEASE", "RENAME", "REPEAT", "REPLACE", "REQUIRE",
                 "RESTRICT", "RETURN", "REVERSE", "REVOKE", "RIGHT", "RLIKE", "ROLLBACK", "ROWS", "ROWTYPE"
                chkReservedWords = 1
            Case "SAVEPOINT", "SCHEMA", "SCHEMAS", "SCROLL", "SECOND", "SECOND_MICROSECOND", "SECTION", "SELECT",
                 "SELECTSCHEMA", "SELECTSECURITY", "SENSITIVE", "SEPARATE", "SEPARATOR", "SESSION", "SESSION_USER",
                 "SET", "SHARE", "SHORT", "SHOW", "SINGLE", "SIZE", "SMALLDATETIME", "SMALLINT", "SMALLMONEY",
                 "SOME", "SPACE", "SPATIAL", "SPECIFIC", "SQL", "SQL_BIG_RESULT", "SQL_CALC_FOUND_ROWS",
                 "SQL_SMALL_RESULT", "SQLCODE", "SQLERRM", "SQLERROR", "SQLEXCEPTION", "SQLSTATE", "SQLWARNING",
                 "SSL", "START", "STARTING", "STDDEV", "STDEV", "STDEVP", "STRAIGHT_JOIN", "STRING", "SUBSTRING",
                 "SUBTYPE", "SUCCESSFUL", "SUM", "SYNONYM", "SYSDATE", "SYSNAME", "SYSTEM_USER"
                chkReservedWords = 1
            ' "TRUE" appears out of alphabetical order at the end of this list, as "FALSE" does in
            ' the F list. Select Case stops at the first matching expression and every listed
            ' branch assigns the same value, so order never matters here.
            Case "TABLE", "TABLEID", "TEMPORARY", "TERMINATED", "TEXT", "THEN", "TIME", "TIMESTAMP",
                 "TIMEZONE_ABBR", "TIMEZONE_HOUR", "TIMEZONE_MINUTE", "TIMEZONE_REGION", "TINYBLOB", "TINYINT",
                 "TINYTEXT", "TO", "TOP", "TRAILING", "TRANSACTION", "TRANSFORM", "TRANSLATE", "TRANSLATION",
                 "TRIGGER", "TRIM", "TYPE", "TRUE"
                chkReservedWords = 1
            Case "UID", "UNDO", "UNION", "UNIQUE", "UNIQUEIDENTIFIER", "UNKNOWN", "UNLOCK", "UNSIGNED", "UPDATE",
                 "UPDATEIDENTITY", "UPDATEOWNER", "UPDATESECURITY", "UPPER", "USAGE", "USE", "USER", "USING",
                 "UTC_DATE", "UTC_TIME", "UTC_TIMESTAMP"
                chkReservedWords = 1
            Case "VALIDATE", "VALUE", "VALUES", "VAR", "VARBINARY", "VARCHAR", "VARCHAR2", "VARCHARACTER",
                 "VARIANCE", "VARP", "VARYING", "VIEW"
                chkReservedWords = 1
            Case "WHEN", "WHENEVER", "WHERE", "WHILE", "WITH", "WORK", "WRITE"
                chkReservedWords = 1
            Case "X509", "XOR"
                chkReservedWords = 1
            Case "YEAR", "YEAR_MONTH", "YESNO"
                chkReservedWords = 1
            Case "ZEROFILL", "ZONE"
                chkReservedWords = 1
            ' Any string not listed reaches this branch, including names that only contain a
            ' keyword, such as "ORDER_NO", which yields 0. Adding a word to any of the lists above
            ' is enough to make it rejected.
            Case Else
                chkReservedWords = 0
        End Select
        ' For a reserved word, a modal message box with a Hand (stop) icon and an OK button is
        ' shown, with Module1._AssemblyName as its caption. The Japanese text says the selected
        ' field name is an SQL reserved word and cannot be used as a field for inserted text, and
        ' asks the user to choose another field or rename the field in the data file. Execution
        ' blocks until the dialog is closed, then 1 is returned. Nothing is shown when the result
        ' is 0.
        If chkReservedWords = 1 Then MessageBox.Show("選択したフィールド名は、SQLの予約語のため挿入文字のフィールドとして使用できません。" & vbCrLf & "別のフィールドを選択するかデータファイルのフィールド名を変更してください。", Module1._AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
    End Function
End Module
