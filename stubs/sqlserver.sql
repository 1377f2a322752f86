-- Stand-in for what SQL Server has built in and PostgreSQL lacks, so that the screen's SQL
-- (written for SQL Server) runs unchanged on the PostgreSQL that stands in for it.
-- ISNULL(value, replacement):
create function isnull(numeric, numeric) returns numeric as 'select coalesce($1, $2)' language sql immutable;
-- SQL Server converts a number to text where text is wanted (itemcode like '%12%'):
create cast (integer as text) with inout as implicit;
