-- Data asset store tables for MariaDB and MySQL; the store runs this file when it opens a database that lacks its tables.
CREATE TABLE IF NOT EXISTS data_command_queries (item_guid VARCHAR(64) NOT NULL PRIMARY KEY, item_name VARCHAR(255), item_data LONGTEXT, modified_date DATETIME);
CREATE TABLE IF NOT EXISTS data_sources (item_guid VARCHAR(64) NOT NULL PRIMARY KEY, item_name VARCHAR(255), item_data LONGTEXT, modified_date DATETIME);
CREATE TABLE IF NOT EXISTS data_reports (item_guid VARCHAR(64) NOT NULL PRIMARY KEY, item_name VARCHAR(255), item_data LONGTEXT, modified_date DATETIME);
CREATE TABLE IF NOT EXISTS data_execution_plans (item_guid VARCHAR(64) NOT NULL PRIMARY KEY, item_name VARCHAR(255), item_data LONGTEXT, modified_date DATETIME);
CREATE TABLE IF NOT EXISTS data_outputs (item_guid VARCHAR(64) NOT NULL PRIMARY KEY, item_name VARCHAR(255), item_data LONGTEXT, modified_date DATETIME);
CREATE TABLE IF NOT EXISTS data_schedules (item_guid VARCHAR(64) NOT NULL PRIMARY KEY, item_name VARCHAR(255), item_data LONGTEXT, modified_date DATETIME);
CREATE TABLE IF NOT EXISTS data_folders (item_guid VARCHAR(64) NOT NULL PRIMARY KEY, item_name VARCHAR(255), folder_type INTEGER NOT NULL, item_data LONGTEXT, modified_date DATETIME);
CREATE TABLE IF NOT EXISTS data_command_snapshots (snapshot_id INTEGER NOT NULL AUTO_INCREMENT PRIMARY KEY, data_command_query_id INTEGER NOT NULL, data_command_log_id INTEGER, command_text LONGTEXT, result_xml LONGTEXT, result_xsd LONGTEXT, date_stamp DATETIME);
