-- The tables that the program reads and writes. Safe to run twice.
create table if not exists users (
    username text primary key,
    password text not null,
    auth integer
);

create table if not exists wish_list (
    username text,
    asin text,
    title text,
    author text,
    price text,
    manufacturer text,
    release text,
    category text,
    add_date timestamp,
    primary key (username, asin)
);

create table if not exists purchasing_request (
    username text,
    asin text,
    title text,
    author text,
    price text,
    manufacturer text,
    release text,
    category text,
    add_date timestamp,
    status text,
    primary key (username, asin)
);

create table if not exists assets (
    asin text primary key,
    title text,
    author text,
    price text,
    manufacturer text,
    release text,
    category text,
    add_date timestamp
);
