-- Data asset store tables for MariaDB and MySQL; the store runs this file when it opens an empty database.
CREATE TABLE data_command_queries (item_guid VARCHAR(64) NOT NULL PRIMARY KEY, item_name VARCHAR(255), item_data LONGTEXT, modified_date DATETIME);
CREATE TABLE data_sources (item_guid VARCHAR(64) NOT NULL PRIMARY KEY, item_name VARCHAR(255), item_data LONGTEXT, modified_date DATETIME);
CREATE TABLE data_reports (item_guid VARCHAR(64) NOT NULL PRIMARY KEY, item_name VARCHAR(255), item_data LONGTEXT, modified_date DATETIME);
CREATE TABLE data_execution_plans (item_guid VARCHAR(64) NOT NULL PRIMARY KEY, item_name VARCHAR(255), item_data LONGTEXT, modified_date DATETIME);
CREATE TABLE data_outputs (item_guid VARCHAR(64) NOT NULL PRIMARY KEY, item_name VARCHAR(255), item_data LONGTEXT, modified_date DATETIME);
CREATE TABLE data_schedules (item_guid VARCHAR(64) NOT NULL PRIMARY KEY, item_name VARCHAR(255), item_data LONGTEXT, modified_date DATETIME);
CREATE TABLE data_folders (item_guid VARCHAR(64) NOT NULL PRIMARY KEY, item_name VARCHAR(255), folder_type INTEGER NOT NULL, item_data LONGTEXT, modified_date DATETIME);
