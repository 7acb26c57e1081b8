CREATE DATABASE IF NOT EXISTS SoftwarePiracy;
USE SoftwarePiracy;
CREATE TABLE IF NOT EXISTS UserDetails (
    userid VARCHAR(64),
    username VARCHAR(255),
    email VARCHAR(255),
    activationkey VARCHAR(255)
);
