-- The vendor server's tables, as the program's queries use them, and the SQL Server functions they
-- call (getUTCDate, dateAdd, datePart) with SQL Server's millisecond datetime precision.
create table userinfo (
    userid varchar(50), username varchar(100), upassword varchar(50), forgetq varchar(200),
    forgetp varchar(200), address varchar(400), phoneno varchar(100), email varchar(100),
    startdate timestamp(3), enddate timestamp(3), status integer, regdate timestamp(3), regkey varchar(20)
);
create table log (userid varchar(50), udatetime timestamp(3), uaction varchar(50));
create table forgetpass (userid varchar(50), status varchar(10));
create table messages (
    messdatetime timestamp(3), secsymbol varchar(50), buysell varchar(10), price double precision,
    target double precision, stoploss double precision, remarks varchar(400)
);
create table bhavcashprice (
    secsymbol varchar(50), secname varchar(100), secopen double precision, sechigh double precision,
    seclow double precision, secclose double precision, secvolume double precision, secdate timestamp(3)
);
create table bhavfo (
    secsymbol varchar(50), secname varchar(100), secopen double precision, sechigh double precision,
    seclow double precision, secclose double precision, secvolume double precision, secdate timestamp(3)
);
create table nseindex (
    secsymbol varchar(50), secopen double precision, sechigh double precision, seclow double precision,
    secclose double precision, secdate timestamp(3)
);
create table livestock (
    symbol varchar(50), dayhigh double precision, daylow double precision, lasttradeprice double precision,
    "open" double precision, volume double precision, lasttradedate date, lasttradetime time
);

create function getutcdate() returns timestamp language sql as
    $$ select date_trunc('milliseconds', now() at time zone 'utc')::timestamp $$;

create function dateadd(part text, n integer, d timestamp) returns timestamp language sql as $$
    select d + n * case lower(part)
        when 'hh' then interval '1 hour' when 'mi' then interval '1 minute' when 'n' then interval '1 minute'
        when 'ss' then interval '1 second' when 'ms' then interval '1 millisecond' when 'dd' then interval '1 day' end
$$;

create function datepart(part text, d timestamp) returns integer language sql as $$
    select case lower(part)
        when 'hh' then extract(hour from d) when 'mi' then extract(minute from d) when 'n' then extract(minute from d)
        when 'ss' then floor(extract(second from d)) when 'ms' then floor(extract(milliseconds from d))::integer % 1000
        when 'dd' then extract(day from d) end::integer
$$;
