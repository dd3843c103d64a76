-- The output history database that ships beside the exe as melritia\db\WelleNorDB.mdb (no password
-- yet: the program sets it and creates MST_LOGIN_ACCOUNT at its first start).
CREATE TABLE RECORD_TABLE (
    RECORD_ID LONG NOT NULL PRIMARY KEY,
    SOFT_ID LONG,
    BUKKEN_NO LONG,
    STATE LONG,
    RECORD_DATE DATETIME,
    ImgPhoto_Pict TEXT(255),
    ImgPhoto_Date DATETIME,
    ImgLayout_Pict TEXT(255),
    ImgLayout_Date DATETIME,
    ImgEtc1_Pict TEXT(255),
    ImgEtc1_Date DATETIME,
    ImgEtc2_Pict TEXT(255),
    ImgEtc2_Date DATETIME,
    ImgEtc3_Pict TEXT(255),
    ImgEtc3_Date DATETIME,
    ImgEtc4_Pict TEXT(255),
    ImgEtc4_Date DATETIME,
    ImgEtc5_Pict TEXT(255),
    ImgEtc5_Date DATETIME,
    ImgEtc6_Pict TEXT(255),
    ImgEtc6_Date DATETIME,
    ImgEtc7_Pict TEXT(255),
    ImgEtc7_Date DATETIME,
    ImgEtc8_Pict TEXT(255),
    ImgEtc8_Date DATETIME
);
