-- SQL Server built-ins the program's SQL uses, made for PostgreSQL. start.sh loads this file
-- after db/HotelQUAVOTIX.sql; TSql.vb rewrites the rest of the dialect before a statement runs.

-- GetDate(): the server clock, without time zone as SQL Server's datetime.
create function getdate() returns timestamp language sql stable as $$ select localtimestamp $$;

-- datetime + n adds n days (Set LockTime=(GetDate()+1)).
create function tsql_add_days(p_date timestamp, p_days numeric) returns timestamp
language sql immutable as $$ select p_date + p_days * interval '1 day' $$;
create operator + (leftarg = timestamp, rightarg = numeric, function = tsql_add_days);

-- Len(s): length without trailing blanks.
create function len(p_text text) returns integer
language sql immutable as $$ select length(rtrim(p_text)) $$;

-- DateDiff(unit, a, b): the number of unit boundaries crossed from a to b. TSql.vb quotes
-- the unit, so datediff(year,a,b) arrives as datediff('year',a,b).
create function datediff(p_unit text, p_start timestamp, p_end timestamp) returns integer
language sql immutable as $$
    select case lower(p_unit)
        when 'year' then extract(year from p_end) - extract(year from p_start)
        when 'month' then (extract(year from p_end) - extract(year from p_start)) * 12
                          + extract(month from p_end) - extract(month from p_start)
        when 'day' then p_end::date - p_start::date
        when 'hour' then extract(epoch from date_trunc('hour', p_end) - date_trunc('hour', p_start)) / 3600
        when 'minute' then extract(epoch from date_trunc('minute', p_end) - date_trunc('minute', p_start)) / 60
        when 'second' then extract(epoch from date_trunc('second', p_end) - date_trunc('second', p_start))
    end::integer
$$;

-- DateAdd(unit, n, d), the unit quoted by TSql.vb as for DateDiff.
create function dateadd(p_unit text, p_number numeric, p_date timestamp) returns timestamp
language sql immutable as $$ select p_date + p_number * ('1 ' || lower(p_unit))::interval $$;
