CREATE DATABASE IF NOT EXISTS pos CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'pos'@'localhost' IDENTIFIED BY 'pos';
GRANT ALL ON pos.* TO 'pos'@'localhost';
CREATE TABLE IF NOT EXISTS pos.DocumentType (DocumentTypeID INT, LangID INT, DocumentTypeName VARCHAR(100),
  MaxLenTemplateCode INT, PRIMARY KEY (DocumentTypeID, LangID));
