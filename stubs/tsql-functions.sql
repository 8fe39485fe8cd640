-- Stand-in for SQL Server's built-ins that the screen's T-SQL calls, as PostgreSQL functions.

-- isnull(x, y): y where x is null.
create or replace function isnull(anycompatible, anycompatible) returns anycompatible
    language sql immutable as 'select coalesce($1, $2)';

-- format(date, 'yyyyMM'): the date in a .NET pattern, here year and month.
create or replace function format(date, text) returns text
    language sql immutable as 'select to_char($1, replace($2, ''yyyy'', ''YYYY''))';
