-- The messaging database: the five tables that the business objects map (a project's languages,
-- items and translation projects, and a translation project's items, go with their parent), the
-- procedure that MessageEditor loads a project with, and the common message repository (prj_type 1).
-- Written for MariaDB started with sql_mode MSSQL and lower_case_table_names 1 (stubs/db.sh),
-- in the database dbo, so [dbo].[Table] names in the code resolve.

CREATE TABLE MessageProjects (
    prj_pk INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    prj_title VARCHAR(255) NOT NULL,
    prj_type INT NOT NULL DEFAULT 2,
    prj_outputpath LONGTEXT NOT NULL,
    prj_includecommon BOOLEAN NOT NULL DEFAULT FALSE,
    prj_created DATETIME NOT NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE MessageLanguages (
    lng_pk INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    lng_prj_pk INT NOT NULL,
    lng_codepage INT NOT NULL,
    lng_isolanguage VARCHAR(3) NOT NULL,
    lng_yes VARCHAR(255) NOT NULL,
    lng_no VARCHAR(255) NOT NULL,
    lng_retry VARCHAR(255) NOT NULL,
    lng_cancel VARCHAR(255) NOT NULL,
    lng_baselanguage BOOLEAN NOT NULL DEFAULT FALSE,
    lng_created DATETIME NOT NULL,
    lng_EventId INT NOT NULL DEFAULT 0,
    lng_SpellerLanguage INT NOT NULL DEFAULT 0,
    FOREIGN KEY (lng_prj_pk) REFERENCES MessageProjects (prj_pk) ON DELETE CASCADE
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE MessageItems (
    msg_pk INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    msg_prj_pk INT NOT NULL,
    msg_type INT NOT NULL,
    msg_key VARCHAR(255) NOT NULL,
    msg_language INT NOT NULL,
    msg_text LONGTEXT NOT NULL,
    msg_event INT NOT NULL DEFAULT 0,
    msg_title VARCHAR(255) NOT NULL DEFAULT '',
    msg_function INT NOT NULL DEFAULT 1,
    msg_icon INT NOT NULL DEFAULT 1,
    msg_timeout INT NOT NULL DEFAULT 0,
    msg_sound INT NOT NULL DEFAULT 1,
    msg_custombuttons LONGTEXT NOT NULL,
    msg_width INT NOT NULL DEFAULT 0,
    msg_height INT NOT NULL DEFAULT 0,
    msg_created DATETIME NOT NULL,
    msg_modified DATETIME NOT NULL,
    msg_Category VARCHAR(255) NOT NULL DEFAULT '',
    msg_IsTranslated BOOLEAN NOT NULL DEFAULT FALSE,
    KEY ix_msg_project (msg_prj_pk, msg_language),
    FOREIGN KEY (msg_prj_pk) REFERENCES MessageProjects (prj_pk) ON DELETE CASCADE
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE MessageTranslationProjects (
    mtp_pk INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    mtp_prj_pk INT NOT NULL,
    mtp_title VARCHAR(512) NOT NULL,
    mtp_fromcodepage INT NOT NULL,
    mtp_tocodepage INT NOT NULL,
    mtp_created DATETIME NOT NULL,
    FOREIGN KEY (mtp_prj_pk) REFERENCES MessageProjects (prj_pk) ON DELETE CASCADE
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE MessageTranslationItems (
    mti_pk INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    mti_mtp_pk INT NOT NULL,
    mti_msg_pk INT NOT NULL,
    mti_category VARCHAR(512) NOT NULL DEFAULT '',
    mti_created DATETIME NOT NULL,
    FOREIGN KEY (mti_mtp_pk) REFERENCES MessageTranslationProjects (mtp_pk) ON DELETE CASCADE
) DEFAULT CHARSET=utf8mb4;

DELIMITER //
CREATE PROCEDURE GetAll_MessagingProjectData(IN projectPk INT)
BEGIN
    SELECT * FROM MessageProjects WHERE prj_pk = projectPk;
    SELECT * FROM MessageLanguages WHERE lng_prj_pk = projectPk ORDER BY lng_isolanguage, lng_codepage;
    SELECT * FROM MessageItems WHERE msg_prj_pk = projectPk;
END //
DELIMITER ;

INSERT INTO MessageProjects (prj_title, prj_type, prj_outputpath, prj_includecommon, prj_created)
VALUES ('Common Message Repository', 1, '', FALSE, NOW());

INSERT INTO MessageLanguages (lng_prj_pk, lng_codepage, lng_isolanguage, lng_yes, lng_no, lng_retry, lng_cancel, lng_baselanguage, lng_created)
SELECT prj_pk, 1033, 'eng', 'Yes', 'No', 'Retry', 'Cancel', TRUE, NOW() FROM MessageProjects WHERE prj_type = 1;
