-- labsim.sql: schema (and base seed) of labsim.mdb.
-- The OleDb stand-in (stubs/OleDb) runs this plain SQLite script once, to create the
-- database file when it is absent. Both programs use the database: MiveMex and
-- Valrifen.
--
-- Line references (file.vb:N) are to the first commit (da75aee), by today's file names.
--
-- Rules followed here:
-- * Column ORDER matters: much code reads `select *` by ordinal. Ordinals are 0-based and
--   noted per table as "ord n". Columns that are read only by name may sit anywhere.
-- * Declared types: TEXT, INTEGER, REAL, BOOLEAN (Jet yes/no, stored as 0/1). The stand-in
--   reports these through GetFieldType, configstr (MiveMex) quotes only System.String values,
--   so netdgm_devcoords numeric columns must stay REAL.
-- * Columns read into Boolean/String/Integer/Single without a DBNull check are
--   NOT NULL DEFAULT <the sentinel the code uses>: 'UA' = unassigned/no file, 'NA' = no
--   answer/none. The only nullable columns are those the code sets to Null itself or checks
--   with IsDBNull.
-- * Every INSERT in the code names its columns, so omitted columns take these defaults.
-- * Tables used only by dead code are not created (lab_config, read only by
--   frmlabs.check_viewlabenabled, which nothing calls).

-- ========================================================================================
-- Lab state (Valrifen)
-- ========================================================================================

-- labex_expln: one row per lab, the state used with no profile or "DefaultProfile".
-- Read by frmlabs, frmviewandloadlab, frmlabsimmain, Modsavelabs, frmlabsimulator,
-- FRMLABSIMULATOR1, frmflashcard, frmsendfeedback, frmuseraccountsettings.
-- Ordinals read on `select *`:
--   ord 0 labind     (frmlabs.vb:403, dead "continue previous lab")
--   ord 1 labqus     lab title (frmsendfeedback.vb:23, fetch_labname, never called)
--   ord 2 labtype    (modsavelabs.vb:945, live: delete_labtype_entries)
--   ord 5 labbookmark  named destination in the manual (frmlabs.vb:404, dead)
--   ord 9 lab_reset  (frmlabs.vb:2254, frmviewandloadlab.vb:373, live)
-- labqus and labexpln are also selected by name (frmlabsimulator.ShowAnswerResetAndVerify.vb:586: labqus = question
-- text of DTM1 labs, labexpln = explanation, 'NA' = none).
-- lab_conf_filename sits at ord 4 only to fill the slot (read by name everywhere), with it
-- there, 10 columns put lab_reset at ord 9 without a spare column (the order in the notes had a
-- spare at 4 and lab_conf_filename at 10, both satisfy the code).
CREATE TABLE labex_expln (
    labind            INTEGER NOT NULL,
    labqus            TEXT    NOT NULL DEFAULT '',
    labtype           TEXT    NOT NULL DEFAULT '',
    labexpln          TEXT    NOT NULL DEFAULT 'NA',
    lab_conf_filename TEXT    NOT NULL DEFAULT 'UA',
    labbookmark       TEXT    NOT NULL DEFAULT '',
    last_attempted    BOOLEAN NOT NULL DEFAULT 0,
    lab_completed     BOOLEAN NOT NULL DEFAULT 0,
    lab_bookmarked    BOOLEAN NOT NULL DEFAULT 0,
    lab_reset         BOOLEAN NOT NULL DEFAULT 0
);

-- labex_subtype: sub-type of each "CP" lab (RD, ntfs, uac, wu, alc, wu1, w10), one row per
-- screen for uac. frmlabs.vb:544 / frmviewandloadlab.vb:480 read `select labsubtype` (first
-- row). frmuseraccountsettings reads `select *`: ord 3 = layout file (relative to the exe
-- folder), ord 4 = form size "width#height" ('' = default 786x600).
CREATE TABLE labex_subtype (
    labind      INTEGER NOT NULL,
    labsubtype  TEXT    NOT NULL DEFAULT '',
    labsubind   INTEGER NOT NULL DEFAULT 1,
    expfilepath TEXT    NOT NULL DEFAULT '',
    formsize    TEXT    NOT NULL DEFAULT ''
);

-- lab_profconfig: lab profiles. Read by name only (profind, viewlab, showanswer, verifyans).
-- Modsavelabs restore inserts (profname,showanswer,verifyans,viewlab,userprof) without the
-- key, so profind is autonumber. "DefaultProfile" is reserved (seeded below, userprof=0).
CREATE TABLE lab_profconfig (
    profind    INTEGER PRIMARY KEY AUTOINCREMENT,
    profname   TEXT    NOT NULL DEFAULT '',
    showanswer BOOLEAN NOT NULL DEFAULT 0,
    verifyans  BOOLEAN NOT NULL DEFAULT 0,
    viewlab    BOOLEAN NOT NULL DEFAULT 0,
    userprof   BOOLEAN NOT NULL DEFAULT 0
);

-- lab_conf: the state of a lab under a named profile, a row exists <=> the lab is enabled
-- for that profile. Read by name only (frmlabs, Modsavelabs, frmlabsimulator, ...). No code
-- inserts into it yet (the lab configuration window is missing).
CREATE TABLE lab_conf (
    profind           INTEGER NOT NULL,
    labind            INTEGER NOT NULL,
    last_attempted    BOOLEAN NOT NULL DEFAULT 0,
    lab_completed     BOOLEAN NOT NULL DEFAULT 0,
    lab_bookmarked    BOOLEAN NOT NULL DEFAULT 0,
    lab_reset         BOOLEAN NOT NULL DEFAULT 0,
    lab_conf_filename TEXT    NOT NULL DEFAULT 'UA'
);

-- labcpex_answers: answers of "CP" labs (labsubtype uac/alc/w10 ...).
-- `select *` ordinals: ord 1 = expected answer, ord 2 = labuseranswers (Modsavelabs.vb:634-635
-- and :1073, frmuseraccountsettings.vb:51-52/649/676/1486), ord 4 = labsubtype1, the
-- category "locservice"/"cameraaccess" (Valrifen's frmwindows10labs.StoredAnswersAndMenus.vb:15, a copy not built).
-- labsubtype1 is also selected by name (frmuseraccountsettings.vb:1791). 'NA' = no answer.
CREATE TABLE labcpex_answers (
    labind         INTEGER NOT NULL,
    labanswers     TEXT    NOT NULL DEFAULT 'NA',
    labuseranswers TEXT    NOT NULL DEFAULT 'NA',
    labsubtype     TEXT    NOT NULL DEFAULT '',
    labsubtype1    TEXT    NOT NULL DEFAULT 'NA'
);

-- ========================================================================================
-- Lab content of frmlabsimulator (DTM, DTM1, DTI, DTI1, HS, DTMI) and FRMLABSIMULATOR1 (DTI2)
-- Qid/QID = labex_expln.labind.
-- ========================================================================================

-- tblhtmlfilepath: HTML explanation per lab, frmlabsimulator.MatchTypeDragAndDrop.vb:60 reads ord 1 into a
-- String ('NA' = none).
CREATE TABLE tblhtmlfilepath (
    Qid          INTEGER NOT NULL,
    htmlfilepath TEXT    NOT NULL DEFAULT 'NA'
);

-- DragNDrop_matchtype (DTM): read by name and by explicit select lists only.
-- AnsSrno 1..n without gaps, AnsSel = AnsSrno of the dropped question (0 = none),
-- AnsRand = shuffle slot (0 = not shuffled yet, saved and read into Integer/Short).
CREATE TABLE DragNDrop_matchtype (
    QID            INTEGER NOT NULL,
    AnsSrno        INTEGER NOT NULL,
    Question       TEXT    NOT NULL DEFAULT '',
    Answer         TEXT    NOT NULL DEFAULT '',
    AnsCor         BOOLEAN NOT NULL DEFAULT 0,
    AnsSel         INTEGER NOT NULL DEFAULT 0,
    AnsRand        INTEGER NOT NULL DEFAULT 0,
    Quesctlvisible BOOLEAN NOT NULL DEFAULT 0,
    AnsCtlVisible  BOOLEAN NOT NULL DEFAULT 0
);

-- DragNDrop_matchtype1 (DTM1): read by name / select lists. Question/Answer 'NA' = none.
-- AnsSel stays nullable: the reset sets it to Null and every reader checks IsDBNull.
CREATE TABLE DragNDrop_matchtype1 (
    Qid      INTEGER NOT NULL,
    AnsInd   INTEGER NOT NULL,
    Question TEXT    NOT NULL DEFAULT 'NA',
    Answer   TEXT    NOT NULL DEFAULT 'NA',
    AnsSel   TEXT
);

-- DragNDrop_ImageType (DTI): read by name / select lists. AnsSrNo 1..12 (slots),
-- Dispcoranssrno <> 0 marks a graded slot, AnsSel = AnsSrNo of the dropped answer.
CREATE TABLE DragNDrop_ImageType (
    QID            INTEGER NOT NULL,
    AnsSrNo        INTEGER NOT NULL,
    Answer         TEXT    NOT NULL DEFAULT '',
    AnsSel         INTEGER NOT NULL DEFAULT 0,
    AnsRnd         INTEGER NOT NULL DEFAULT 0,
    Dispcoranssrno INTEGER NOT NULL DEFAULT 0,
    AnsCtlVisible  BOOLEAN NOT NULL DEFAULT 0
);

-- DragNDrop_Imagepath (DTI exhibit): `select imagepath,QName` (frmlabsimulator.VerifyModeAndImageType.vb:325).
CREATE TABLE DragNDrop_Imagepath (
    Qid       INTEGER NOT NULL,
    imagepath TEXT    NOT NULL DEFAULT '',
    QName     TEXT    NOT NULL DEFAULT ''
);

-- DragNdropimgcoord (DTI drop slots on the exhibit, in rowid order): read by name
-- (frmlabsimulator.ImageOptionsAndHotspot.vb:17, Ctltype='Label' and CtlVisible=yes).
CREATE TABLE DragNdropimgcoord (
    Qid        INTEGER NOT NULL,
    CtlType    TEXT    NOT NULL DEFAULT 'Label',
    CtlVisible BOOLEAN NOT NULL DEFAULT 0,
    CtlTop     REAL    NOT NULL DEFAULT 0,
    CtlLeft    REAL    NOT NULL DEFAULT 0,
    CtlWidth   REAL    NOT NULL DEFAULT 0,
    CtlHeight  REAL    NOT NULL DEFAULT 0
);

-- DragNDrop_imagematchtype (DTMI): Modsavelabs.vb:678-679 reads `select *` ord 2 = Aimgpath
-- (expected, 'NA' = not graded) and ord 3 = AnsSel, AnsSel reset value is 'NA'.
CREATE TABLE DragNDrop_imagematchtype (
    Qid      INTEGER NOT NULL,
    ImgInd   INTEGER NOT NULL,
    Aimgpath TEXT    NOT NULL DEFAULT 'NA',
    AnsSel   TEXT    NOT NULL DEFAULT 'NA',
    Qimgpath TEXT    NOT NULL DEFAULT 'NA'
);

-- HsIconCoord (HS: the learners click marker / shown answer). `select *` ordinals:
-- 0 CtlName .. 5 CtlHeight (Modsavelabs.vb:1245-1250), 8 AnsCor (frmlabsimulator.ImageOptionsAndHotspot.vb:459/597).
-- frmlabsimulator.ImageType1AndExhibit.vb:582/643 insert without AnsCor, hence its default.
CREATE TABLE HsIconCoord (
    CtlName   TEXT    NOT NULL DEFAULT '',
    CtlType   TEXT    NOT NULL DEFAULT '',
    Ctltop    REAL    NOT NULL DEFAULT 0,
    CtlLeft   REAL    NOT NULL DEFAULT 0,
    CtlWidth  REAL    NOT NULL DEFAULT 0,
    CtlHeight REAL    NOT NULL DEFAULT 0,
    QID       INTEGER NOT NULL DEFAULT 0,
    CtlPath   TEXT    NOT NULL DEFAULT '',
    AnsCor    BOOLEAN NOT NULL DEFAULT 0
);

-- HSImgCoord (HS question): 'PictureBox' row = exhibit (CtlPath), 'Panel' row = correct
-- rectangle whose CtlWidth/CtlHeight hold the RIGHT/BOTTOM edges. Read by name, plus ord 7
-- = CtlPath (frmlabsimulator.ImageOptionsAndHotspot.vb:435), laid out like HsIconCoord without AnsCor.
CREATE TABLE HSImgCoord (
    CtlName   TEXT    NOT NULL DEFAULT '',
    CtlType   TEXT    NOT NULL DEFAULT '',
    CtlTop    REAL    NOT NULL DEFAULT 0,
    CtlLeft   REAL    NOT NULL DEFAULT 0,
    CtlWidth  REAL    NOT NULL DEFAULT 0,
    CtlHeight REAL    NOT NULL DEFAULT 0,
    QID       INTEGER NOT NULL DEFAULT 0,
    CtlPath   TEXT    NOT NULL DEFAULT ''
);

-- DragNDrop_Imagetype1qus (DTI1, one row per sub-question). `select *` ordinals:
-- ord 0 = option image file (frmlabsimulator.ImageType1AndExhibit.vb:233), ord 4 = SubQID (ImageType1AndExhibit.vb:254),
-- ord 6 = userans (Modsavelabs.vb:888). By name: Qid, SubQID, userans, imgpathoriginal,
-- Expln (frmflashcard.vb:42, 'NA' = none), Subqus (sub-question text).
-- frmflashcard.vb:42 filters on "SubId", which is not a column (every other query uses
-- SubQID), not added here.
CREATE TABLE DragNDrop_Imagetype1qus (
    imgpath         TEXT    NOT NULL DEFAULT '',
    Expln           TEXT    NOT NULL DEFAULT 'NA',
    Qid             INTEGER NOT NULL,
    Subqus          TEXT    NOT NULL DEFAULT '',
    SubQID          INTEGER NOT NULL DEFAULT 1,
    imgpathoriginal TEXT    NOT NULL DEFAULT '',
    userans         BOOLEAN NOT NULL DEFAULT 0
);

-- DragNDrop_Imagetype1subqus (DTI1 options): ord 0 = image index, ord 1 = image path
-- (frmlabsimulator.ImageType1AndExhibit.vb:172/373), filtered by Qid, SubQid, corimage.
CREATE TABLE DragNDrop_Imagetype1subqus (
    ImgInd   INTEGER NOT NULL,
    Imgpath  TEXT    NOT NULL DEFAULT '',
    Qid      INTEGER NOT NULL,
    SubQid   INTEGER NOT NULL DEFAULT 1,
    corimage BOOLEAN NOT NULL DEFAULT 0
);

-- DragNDrop_Imagetype1coord (DTI1 target boxes): ord 2 top, ord 3 left, ord 4 RIGHT,
-- ord 5 BOTTOM (frmlabsimulator.ImageType1AndExhibit.vb:93-96, 282-296, 339-351).
CREATE TABLE DragNDrop_Imagetype1coord (
    Qid       INTEGER NOT NULL,
    SubQid    INTEGER NOT NULL DEFAULT 1,
    ctltop    REAL    NOT NULL DEFAULT 0,
    ctlleft   REAL    NOT NULL DEFAULT 0,
    ctlwidth  REAL    NOT NULL DEFAULT 0,
    ctlheight REAL    NOT NULL DEFAULT 0
);

-- DragNDrop_Imagetype1userans (DTI1 placed images): read by name, inserted with
-- (Ctltop,Ctlleft,Ctlwidth,Ctlheight,imgind,Qid).
CREATE TABLE DragNDrop_Imagetype1userans (
    Ctltop    REAL    NOT NULL DEFAULT 0,
    Ctlleft   REAL    NOT NULL DEFAULT 0,
    Ctlwidth  REAL    NOT NULL DEFAULT 0,
    Ctlheight REAL    NOT NULL DEFAULT 0,
    imgind    INTEGER NOT NULL DEFAULT 0,
    Qid       INTEGER NOT NULL
);

-- DragNDrop_Imagetype2qus (DTI2, FRMLABSIMULATOR1). `select *` ordinals: ord 0 = exhibit image
-- (FRMLABSIMULATOR1.VB:172/939/1661), ord 1 = explanation text ('NA' = none), ord 2 = html
-- path (both CStr, :935-936). By name: Qid, SubQID, Subqus, userans, Imgoriginalpath.
-- SubQID at 4 and userans at 6 as in DragNDrop_Imagetype1qus.
CREATE TABLE DragNDrop_Imagetype2qus (
    imgpath         TEXT    NOT NULL DEFAULT '',
    Expln           TEXT    NOT NULL DEFAULT 'NA',
    htmlpath        TEXT    NOT NULL DEFAULT 'NA',
    Qid             INTEGER NOT NULL,
    SubQID          INTEGER NOT NULL DEFAULT 1,
    Subqus          TEXT    NOT NULL DEFAULT '',
    userans         BOOLEAN NOT NULL DEFAULT 0,
    Imgoriginalpath TEXT    NOT NULL DEFAULT ''
);

-- DragNDrop_Imagetype2subqus (DTI2 options): ord 0 = ImgInd, ord 1 = image path, ord 4 =
-- sub-type string (FRMLABSIMULATOR1.VB:251/645/754/1070-1072), by name: Qid, SubQid, ImgInd,
-- corimage, imgpathoriginal.
CREATE TABLE DragNDrop_Imagetype2subqus (
    ImgInd          INTEGER NOT NULL,
    Imgpath         TEXT    NOT NULL DEFAULT '',
    Qid             INTEGER NOT NULL,
    SubQid          INTEGER NOT NULL DEFAULT 1,
    subqtype        TEXT    NOT NULL DEFAULT 'NA',
    corimage        BOOLEAN NOT NULL DEFAULT 0,
    imgpathoriginal TEXT    NOT NULL DEFAULT ''
);

-- DragNDrop_Imagetype2coord (DTI2 target boxes, ctlind 1 = End A, 2 = End B, 3 = power).
-- ord 2 top, ord 3 left, ord 4 RIGHT, ord 5 BOTTOM (FRMLABSIMULATOR1.VB:207-208, 397-400),
-- TEXT because values may be '#'-joined alternatives ending in '#'. By name: SubQid, ctlind.
CREATE TABLE DragNDrop_Imagetype2coord (
    Qid       INTEGER NOT NULL,
    SubQid    INTEGER NOT NULL DEFAULT 1,
    ctltop    TEXT    NOT NULL DEFAULT '0',
    ctlleft   TEXT    NOT NULL DEFAULT '0',
    Ctlwidth  TEXT    NOT NULL DEFAULT '0',
    ctlheight TEXT    NOT NULL DEFAULT '0',
    ctlind    INTEGER NOT NULL DEFAULT 0
);

-- DragNDrop_Imagetype2userans (DTI2 placed images): read by name, inserted with
-- (Ctltop,Ctlleft,Ctlwidth,Ctlheight,imgind,ctlind,Qid,subqid).
CREATE TABLE DragNDrop_Imagetype2userans (
    Ctltop    REAL    NOT NULL DEFAULT 0,
    Ctlleft   REAL    NOT NULL DEFAULT 0,
    Ctlwidth  REAL    NOT NULL DEFAULT 0,
    Ctlheight REAL    NOT NULL DEFAULT 0,
    imgind    INTEGER NOT NULL DEFAULT 0,
    ctlind    INTEGER NOT NULL DEFAULT 0,
    Qid       INTEGER NOT NULL,
    subqid    INTEGER NOT NULL DEFAULT 1
);

-- ========================================================================================
-- WAP / WAP1 / WAP2 / w7 labs: devices and graded settings (frmconsole, Modsavelabs,
-- frmwirelessnetworkprop, and the missing frmaccesspoint / frmipv4properties / frmdhcpserver)
-- 'UA' = unassigned (frmconsole, frmwirelessnetworkprop, Modsavelabs use it).
-- userstatus = yes marks rows the learner made, the default (no) marks lab rows.
-- ========================================================================================

-- waptypeques: graded device settings of a lab. `select *` ordinals (Modsavelabs.vb:95-100,
-- 657-658, 1086): ord 1 devname, 2 devtype, 3 devvalue (expected), 4 devfldtype ('console' rows
-- are skipped), 6 key passed to fetch_*_info (IsDBNull-checked, so nullable), 7 userans (w7).
-- By name: labind, labsuccess, devtype, devfldtype. Reset sets userans='UA'.
-- (A `qid` column appears only in Modsavelabs.save_useransto_waptable1, which nothing calls.)
CREATE TABLE waptypeques (
    labind     INTEGER NOT NULL,
    devname    TEXT    NOT NULL DEFAULT '',
    devtype    TEXT    NOT NULL DEFAULT '',
    devvalue   TEXT    NOT NULL DEFAULT '',
    devfldtype TEXT    NOT NULL DEFAULT '',
    labsuccess BOOLEAN NOT NULL DEFAULT 0,
    devfldans  TEXT,
    userans    TEXT    NOT NULL DEFAULT 'UA'
);

-- devcoord: device diagram of a WAP lab (frmconsole). By name: qid, CtlType, CtlLeft,
-- CtlTop, CtlHeight, CtlWidth. `select *` ordinals: ord 6 = diagram image on the
-- 'PictureBox' row (frmconsole.vb:62), ord 8 = device name and ord 10 = device category
-- ("PC", "Work Station", "Wireless PC", "Server", "AccessPoint") on 'Panel' rows
-- (frmconsole.vb:43-45, 598-599). CtlName and devdesc only fill ord 0 and ord 9.
CREATE TABLE devcoord (
    CtlName   TEXT    NOT NULL DEFAULT '',
    CtlType   TEXT    NOT NULL DEFAULT '',
    CtlTop    REAL    NOT NULL DEFAULT 0,
    CtlLeft   REAL    NOT NULL DEFAULT 0,
    CtlWidth  REAL    NOT NULL DEFAULT 0,
    CtlHeight REAL    NOT NULL DEFAULT 0,
    CtlPath   TEXT    NOT NULL DEFAULT '',
    qid       INTEGER NOT NULL DEFAULT 0,
    devname   TEXT    NOT NULL DEFAULT '',
    devdesc   TEXT    NOT NULL DEFAULT '',
    devcat    TEXT    NOT NULL DEFAULT ''
);

-- pcipv4prop: workstation IP settings. `select *` ordinals 0-11 in this order
-- (Modsavelabs.vb:247-255, 1887-1900, frmconsole.vb:259-268, 495-496).
-- frmconsole.vb:390 inserts only (interfacetype,ipadd,maskadd,defgateway,hostname,macaddr,
-- ipautomatic): pref_dns, alt_dns, dnsautomatic, qid, userstatus take their defaults.
CREATE TABLE pcipv4prop (
    interfacetype TEXT    NOT NULL DEFAULT '',
    hostname      TEXT    NOT NULL DEFAULT '',
    ipadd         TEXT    NOT NULL DEFAULT 'UA',
    maskadd       TEXT    NOT NULL DEFAULT 'UA',
    defgateway    TEXT    NOT NULL DEFAULT 'UA',
    pref_dns      TEXT    NOT NULL DEFAULT 'UA',
    alt_dns       TEXT    NOT NULL DEFAULT 'UA',
    ipautomatic   BOOLEAN NOT NULL DEFAULT 0,
    dnsautomatic  BOOLEAN NOT NULL DEFAULT 0,
    macaddr       TEXT    NOT NULL DEFAULT 'UA',
    qid           INTEGER NOT NULL DEFAULT 0,
    userstatus    BOOLEAN NOT NULL DEFAULT 0
);

-- pcwirelessconf: wireless PC settings. `select *` ordinals 0-5 and 7 in this order
-- (Modsavelabs.vb:361-365 ord 2 = SSID, ord 4 = passphrase, 1816-1822 ord 7 = userstatus).
CREATE TABLE pcwirelessconf (
    interfacetype TEXT    NOT NULL DEFAULT '',
    hostname      TEXT    NOT NULL DEFAULT '',
    netname       TEXT    NOT NULL DEFAULT 'UA',
    nettype       TEXT    NOT NULL DEFAULT 'UA',
    passwd        TEXT    NOT NULL DEFAULT 'UA',
    encrtype      TEXT    NOT NULL DEFAULT 'UA',
    qid           INTEGER NOT NULL DEFAULT 0,
    userstatus    BOOLEAN NOT NULL DEFAULT 0
);

-- dhcpserver_tbl: server / DHCP settings. `select *` ordinals 0-9 in this order
-- (Modsavelabs.vb:170-179, 1851-1861, frmconsole.vb:460 ord 1 = mask). The live loader
-- (Modsavelabs.vb:1516) inserts without macaddr.
CREATE TABLE dhcpserver_tbl (
    servipadd        TEXT    NOT NULL DEFAULT 'UA',
    servsubnetmask   TEXT    NOT NULL DEFAULT 'UA',
    serverdefgateway TEXT    NOT NULL DEFAULT 'UA',
    dhcpstartadd     TEXT    NOT NULL DEFAULT 'UA',
    dhcpendadd       TEXT    NOT NULL DEFAULT 'UA',
    dhcpsubnetmask   TEXT    NOT NULL DEFAULT 'UA',
    dhcpdefgateway   TEXT    NOT NULL DEFAULT 'UA',
    dhcpdns1add      TEXT    NOT NULL DEFAULT 'UA',
    dhcpdns2add      TEXT    NOT NULL DEFAULT 'UA',
    hostname         TEXT    NOT NULL DEFAULT '',
    macaddr          TEXT    NOT NULL DEFAULT 'UA',
    qid              INTEGER NOT NULL DEFAULT 0
);

-- dhcp_userlogin: server login. `select *` ord 0 sername, 1 username, 2 password
-- (Modsavelabs.vb:205-207).
CREATE TABLE dhcp_userlogin (
    sername  TEXT NOT NULL DEFAULT 'UA',
    username TEXT NOT NULL DEFAULT 'UA',
    password TEXT NOT NULL DEFAULT 'UA'
);

-- accpoint_setup_autoconfdhcp: access point LAN/DHCP settings. `select *` ordinals 0-8 in
-- this order: grading (Modsavelabs.vb:419-427: 0 local ip, 1 mask, 2 DHCP start, 3 max users,
-- 4 lease time, 5/6 DNS), the console ping (frmconsole.vb:439 ord 1 = mask), and the answer
-- file, whose fields 1-9 = ord 0-8 are reloaded as localip_add..interfacetype
-- (Modsavelabs.vb:1986-1994 -> 1666), ord 15 = userstatus (Modsavelabs.vb:1996).
-- The live loader inserts without dhcpmacadd..domain_name.
CREATE TABLE accpoint_setup_autoconfdhcp (
    localip_add      TEXT    NOT NULL DEFAULT 'UA',
    local_subnetmask TEXT    NOT NULL DEFAULT 'UA',
    dhcp_startadd    TEXT    NOT NULL DEFAULT 'UA',
    max_dhcpusers    INTEGER NOT NULL DEFAULT 0,
    client_leasetime INTEGER NOT NULL DEFAULT 0,
    staticdns1       TEXT    NOT NULL DEFAULT 'UA',
    staticdns2       TEXT    NOT NULL DEFAULT 'UA',
    hostname         TEXT    NOT NULL DEFAULT '',
    interfacetype    TEXT    NOT NULL DEFAULT '',
    dhcpmacadd       TEXT    NOT NULL DEFAULT 'UA',
    router_macadd    TEXT    NOT NULL DEFAULT 'UA',
    router_name      TEXT    NOT NULL DEFAULT 'UA',
    host_name        TEXT    NOT NULL DEFAULT 'UA',
    domain_name      TEXT    NOT NULL DEFAULT 'UA',
    qid              INTEGER NOT NULL DEFAULT 0,
    userstatus       BOOLEAN NOT NULL DEFAULT 0
);

-- accpoint_setup_staticip: only deleted and backed up (select *) by live code, columns as in
-- the (dead) restore insert, Modsavelabs.vb:2512.
CREATE TABLE accpoint_setup_staticip (
    localip_add      TEXT    NOT NULL DEFAULT 'UA',
    local_subnetmask TEXT    NOT NULL DEFAULT 'UA',
    def_gateway      TEXT    NOT NULL DEFAULT 'UA',
    dhcp_startadd    TEXT    NOT NULL DEFAULT 'UA',
    max_dhcpusers    INTEGER NOT NULL DEFAULT 0,
    client_leasetime INTEGER NOT NULL DEFAULT 0,
    staticdns1       TEXT    NOT NULL DEFAULT 'UA',
    staticdns2       TEXT    NOT NULL DEFAULT 'UA',
    hostname         TEXT    NOT NULL DEFAULT '',
    interfacetype    TEXT    NOT NULL DEFAULT '',
    dhcpmacadd       TEXT    NOT NULL DEFAULT 'UA',
    router_macadd    TEXT    NOT NULL DEFAULT 'UA',
    router_name      TEXT    NOT NULL DEFAULT 'UA',
    host_name        TEXT    NOT NULL DEFAULT 'UA',
    domain_name      TEXT    NOT NULL DEFAULT 'UA',
    qid              INTEGER NOT NULL DEFAULT 0,
    userstatus       BOOLEAN NOT NULL DEFAULT 0
);

-- accpoint_wireless: access point wireless settings. `select *` ordinals 0-8 and 10 in this
-- order (Modsavelabs.vb:435-443, 1926-1935): 2 = SSID, 3 channel, 4 broadcast, 5 security
-- mode, 7 hostname, 8 passphrase, 10 userstatus. All values are bound as text.
CREATE TABLE accpoint_wireless (
    wireless_conf      TEXT    NOT NULL DEFAULT 'UA',
    wireless_netmode   TEXT    NOT NULL DEFAULT 'UA',
    wireless_netname   TEXT    NOT NULL DEFAULT 'UA',
    wireless_channel   TEXT    NOT NULL DEFAULT 'UA',
    wireless_broadcast TEXT    NOT NULL DEFAULT 'UA',
    wireless_secmode   TEXT    NOT NULL DEFAULT 'UA',
    wireless_macfilter TEXT    NOT NULL DEFAULT 'UA',
    hostname           TEXT    NOT NULL DEFAULT '',
    wireless_secpass   TEXT    NOT NULL DEFAULT 'UA',
    qid                INTEGER NOT NULL DEFAULT 0,
    userstatus         BOOLEAN NOT NULL DEFAULT 0
);

-- accpoint_macfilter: access point MAC filter. `select *` ordinals 0-7 in this order
-- (Modsavelabs.vb:480-481, 1958-1966): 1 clientmacaddr ('NA' = empty slot), 3 permit,
-- 4 deny, 6 userstatus, 7 useransind.
CREATE TABLE accpoint_macfilter (
    devname        TEXT    NOT NULL DEFAULT '',
    clientmacaddr  TEXT    NOT NULL DEFAULT 'NA',
    clienthostname TEXT    NOT NULL DEFAULT '',
    permit         BOOLEAN NOT NULL DEFAULT 0,
    deny           BOOLEAN NOT NULL DEFAULT 0,
    qid            INTEGER NOT NULL DEFAULT 0,
    userstatus     BOOLEAN NOT NULL DEFAULT 0,
    useransind     INTEGER NOT NULL DEFAULT 0
);

-- ========================================================================================
-- Screenshot sims (MiveMex frmaccountlockoutpolicy, frmmobiledevicelab, frmwindows10labs,
-- frmlockoutthreshold, frmpasswordpolicy, frmsim3showcorans, Valrifen frmuseraccountsettings)
-- ========================================================================================

-- netdgm_devcoord: scratch table, rebuilt from a layout file for every screen. The loaders
-- read `select *` GetName/GetFieldType (also on an empty table), then insert every column
-- with `insert into netdgm_devcoord(<all columns>)`, one layout-file line per column in THIS
-- order, configstr quotes System.String values only, so the coordinates are REAL.
-- By name: CtlType ('Panel' rows are regions), CtlLeft, CtlTop, CtlHeight, CtlWidth, devname.
-- `select *` ordinals: ord 6 = region name = devname (e.g. frmaccountlockoutpolicy.vb:239,
-- frmuseraccountsettings.vb:464), ord 7 = screenshot file of the first row
-- (frmwindows10labs.ScreensAndClicks.vb:23, frmmobiledevicelab.vb:117, frmuseraccountsettings.vb:309).
CREATE TABLE netdgm_devcoord (
    CtlName   TEXT NOT NULL DEFAULT '',
    CtlType   TEXT NOT NULL DEFAULT '',
    CtlLeft   REAL NOT NULL DEFAULT 0,
    CtlTop    REAL NOT NULL DEFAULT 0,
    CtlHeight REAL NOT NULL DEFAULT 0,
    CtlWidth  REAL NOT NULL DEFAULT 0,
    devname   TEXT NOT NULL DEFAULT '',
    CtlPath   TEXT NOT NULL DEFAULT ''
);

-- tbl_sim1_expfilepath: one row per screen (step) of a sim question. `select *` ordinals:
-- ord 3 = layout file (relative to the exe folder), ord 4 = form size "width#height"
-- ('' = default size of the form) (frmaccountlockoutpolicy.vb:104/222, frmmobiledevicelab.vb:262,
-- frmwindows10labs.ScreensAndClicks.vb:43/145). coransimage by name ('NA' = none, frmsim3showcorans.vb:12).
CREATE TABLE tbl_sim1_expfilepath (
    qid         INTEGER NOT NULL,
    subqtype    TEXT    NOT NULL DEFAULT '',
    subqid      INTEGER NOT NULL DEFAULT 1,
    expfilepath TEXT    NOT NULL DEFAULT '',
    formsize    TEXT    NOT NULL DEFAULT '',
    coransimage TEXT    NOT NULL DEFAULT 'NA'
);

-- tbl_sim1quesans: answer of a sim question, one row per (qid, subqtype) ('alc', 'mapp', 'w10').
-- `select *` ordinals: ord 3 = correct answer (frmmobiledevicelab.vb:45/1210,
-- frmwindows10labs.PasswordsUacAndRemoteDesktop.vb:638), ord 4 = userans ('NA' = not answered, most reads, e.g.
-- frmaccountlockoutpolicy.vb:297, frmpasswordpolicy.vb:26, frmwindows10labs.PasswordsUacAndRemoteDesktop.vb:145),
-- ord 6 = subqtype1 (frmwindows10labs.StoredAnswersAndMenus.vb:17, DrivesOneDriveAndTeams.vb:595, LockScreenUninstallAndAutoUpdate.vb:120, also by name).
-- subqid and remarks are not used by the code, they only fill ord 1 and ord 5.
CREATE TABLE tbl_sim1quesans (
    qid       INTEGER NOT NULL,
    subqid    INTEGER NOT NULL DEFAULT 1,
    subqtype  TEXT    NOT NULL DEFAULT '',
    corans    TEXT    NOT NULL DEFAULT 'NA',
    userans   TEXT    NOT NULL DEFAULT 'NA',
    remarks   TEXT    NOT NULL DEFAULT 'NA',
    subqtype1 TEXT    NOT NULL DEFAULT 'NA'
);

-- ========================================================================================
-- seed
-- Base rows only. Lab content rows (labex_expln, labex_subtype, labcpex_answers, the
-- DragNDrop_* / HS tables, waptypeques and device tables, devcoord, tbl_sim1_* ...) are
-- added below by the lab-content seed, write them with explicit column lists.
-- ========================================================================================

-- The reserved default profile: not a user profile (backup/restore skips it), all features on.
INSERT INTO lab_profconfig (profname, showanswer, verifyans, viewlab, userprof)
VALUES ('DefaultProfile', 1, 1, 1, 0);

-- seed: issue 5 the lab list (labs-sim.txt holds the same indexes and titles)
INSERT INTO labex_expln (labind, labqus, labtype, labbookmark) VALUES
    (1, 'Install memory modules', 'DTM', 'lab1'),
    (2, 'Match the expansion cards', 'DTM1', 'lab2'),
    (8, 'Configure a wireless access point', 'WAP', 'lab8'),
    (9, 'Configure a workstation from the console', 'WAP1', 'lab9'),
    (10, 'Set up a network from the command prompt', 'WAP2', 'lab10'),
    (3, 'Identify laptop components', 'DTI', 'lab3'),
    (4, 'Printer parts and their functions', 'DTI1', 'lab4'),
    (11, 'Windows 7 features', 'w7', 'lab11'),
    (12, 'Allow Remote Desktop connections', 'CP', 'lab12'),
    (13, 'Format a volume as NTFS', 'CP', 'lab13'),
    (14, 'User account settings', 'CP', 'lab14'),
    (16, 'Account lockout policy', 'CP', 'lab16'),
    (17, 'Connect a mobile device to Wi-Fi', 'CP', 'lab17'),
    (5, 'Locate the SIM card slot', 'HS', 'lab5'),
    (6, 'Match the symptoms to their causes', 'DTMI', 'lab6'),
    (7, 'Arrange the troubleshooting steps', 'DTI2', 'lab7'),
    (15, 'Configure Windows Update', 'CP', 'lab15'),
    (18, 'Windows 10 settings', 'CP', 'lab18');
INSERT INTO labex_subtype (labind, labsubtype) VALUES
    (12, 'RD'),
    (13, 'ntfs'),
    (14, 'uac'),
    (16, 'alc'),
    (17, 'wu1'),
    (15, 'wu'),
    (18, 'w10');

-- seed: issue 6 drag-and-drop and hotspot labs (frmlabsimulator, frmlabsimulator1)
-- One lab of each type: 1 DTM, 2 DTM1, 3 DTI, 4 DTI1 (two sub-questions), 5 HS, 6 DTMI, 7 DTI2.
-- Pictures are placeholders under labimages/ (paths relative to the programs' folder).
UPDATE labex_expln SET labexpln = 'A DIMM is the memory module of a desktop, a SO-DIMM that of a laptop; ECC memory corrects single-bit errors.' WHERE labind = 1;
UPDATE labex_expln SET labexpln = 'The video card drives the monitor, the sound card the speakers and the network card the LAN: fill the slots in that order.' WHERE labind = 2;
UPDATE labex_expln SET labexpln = 'The keyboard sits at the top of the base, the touchpad below it and the battery at the bottom.' WHERE labind = 3;
UPDATE labex_expln SET labexpln = 'The SIM card slot sits on the side of the phone, under a small cover.' WHERE labind = 5;
UPDATE labex_expln SET labexpln = 'Put each picture in the slot of the cause it shows, in the order of the symptoms.' WHERE labind = 6;
-- DTI2 shows its explanation as an HTML flash card.
INSERT INTO tblhtmlfilepath (Qid, htmlfilepath) VALUES (7, 'flashcards/lab7.html');
-- DTM: drop each question (left) on its answer (right).
INSERT INTO DragNDrop_matchtype (QID, AnsSrno, Question, Answer, AnsCor, AnsSel, AnsRand, Quesctlvisible, AnsCtlVisible) VALUES
    (1, 1, 'DIMM', 'Desktop memory module', 1, 0, 0, 1, 1),
    (1, 2, 'SO-DIMM', 'Laptop memory module', 1, 0, 0, 1, 1),
    (1, 3, 'ECC', 'Error-correcting memory', 1, 0, 0, 1, 1);
-- DTM1: options on the left, blank slots on the right to fill in the order of Answer.
INSERT INTO DragNDrop_matchtype1 (Qid, AnsInd, Question, Answer, AnsSel) VALUES
    (2, 1, 'Sound card', 'Video card', NULL),
    (2, 2, 'Network card', 'Sound card', NULL),
    (2, 3, 'Video card', 'Network card', NULL);
-- DTI: three slots on the exhibit; the fourth answer is a distractor.
INSERT INTO DragNDrop_Imagepath (Qid, imagepath, QName) VALUES
    (3, 'labimages/dti_exhibit.png', 'Drag each name to its part of the laptop.');
INSERT INTO DragNdropimgcoord (Qid, CtlType, CtlVisible, CtlTop, CtlLeft, CtlWidth, CtlHeight) VALUES
    (3, 'Label', 1, 20, 10, 90, 20),
    (3, 'Label', 1, 70, 10, 90, 20),
    (3, 'Label', 1, 120, 10, 90, 20);
INSERT INTO DragNDrop_ImageType (QID, AnsSrNo, Answer, AnsSel, AnsRnd, Dispcoranssrno, AnsCtlVisible) VALUES
    (3, 1, 'Keyboard', 0, 0, 1, 1),
    (3, 2, 'Touchpad', 0, 0, 2, 1),
    (3, 3, 'Battery', 0, 0, 3, 1),
    (3, 4, 'Optical drive', 0, 0, 0, 1);
-- DTI1: two sub-questions; ImgInd counts from 1 in each (the window finds picture ImgInd at
-- position ImgInd-1); the box (top, left, right, bottom) is in the question panel's pixels.
INSERT INTO DragNDrop_Imagetype1qus (imgpath, Expln, Qid, Subqus, SubQID, imgpathoriginal, userans) VALUES
    ('labimages/dti1_exhibit1.png', 'The toner cartridge goes into the bay at the front of the laser printer.', 4, 'Drag the toner cartridge into the printer', 1, 'labimages/dti1_exhibit1.png', 0),
    ('labimages/dti1_exhibit2.png', 'The fuser unit sits behind the drum, at the back of the printer.', 4, 'Drag the fuser unit into the printer', 2, 'labimages/dti1_exhibit2.png', 0);
INSERT INTO DragNDrop_Imagetype1subqus (ImgInd, Imgpath, Qid, SubQid, corimage) VALUES
    (1, 'labimages/dti1_toner.png', 4, 1, 1),
    (2, 'labimages/dti1_ribbon.png', 4, 1, 0),
    (1, 'labimages/dti1_fuser.png', 4, 2, 1),
    (2, 'labimages/dti1_tray.png', 4, 2, 0);
INSERT INTO DragNDrop_Imagetype1coord (Qid, SubQid, ctltop, ctlleft, ctlwidth, ctlheight) VALUES
    (4, 1, 120, 60, 150, 200),
    (4, 2, 120, 60, 150, 200);
-- HS: the exhibit, and the right area (CtlWidth/CtlHeight = right/bottom edges).
INSERT INTO HSImgCoord (CtlName, CtlType, CtlTop, CtlLeft, CtlWidth, CtlHeight, QID, CtlPath) VALUES
    ('picdragdrop', 'PictureBox', 0, 0, 0, 0, 5, 'labimages/hs_exhibit.png'),
    ('panelcorans', 'Panel', 40, 60, 120, 100, 5, '');
-- DTMI: the pictures are shown in Qimgpath order and belong in the answer area in Aimgpath order.
INSERT INTO DragNDrop_imagematchtype (Qid, ImgInd, Aimgpath, AnsSel, Qimgpath) VALUES
    (6, 1, 'labimages/dtmi_b.png', 'NA', 'labimages/dtmi_c.png'),
    (6, 2, 'labimages/dtmi_c.png', 'NA', 'labimages/dtmi_a.png'),
    (6, 3, 'labimages/dtmi_a.png', 'NA', 'labimages/dtmi_b.png');
-- DTI2 (the SATA cable lab; its tasks are in the window): data cable ends A and B, power cable.
INSERT INTO DragNDrop_Imagetype2qus (imgpath, Expln, htmlpath, Qid, SubQID, Subqus, userans, Imgoriginalpath) VALUES
    ('labimages/dti2_exhibit.png', 'NA', 'flashcards/lab7.html', 7, 1, 'Connect the SATA data cable', 0, 'labimages/dti2_exhibit.png'),
    ('labimages/dti2_exhibit.png', 'NA', 'flashcards/lab7.html', 7, 2, 'Connect the SATA power cable', 0, 'labimages/dti2_exhibit.png');
INSERT INTO DragNDrop_Imagetype2subqus (ImgInd, Imgpath, Qid, SubQid, subqtype, corimage, imgpathoriginal) VALUES
    (1, 'labimages/dti2_sata_data.png', 7, 1, 'data', 1, 'labimages/dti2_sata_data.png'),
    (2, 'labimages/dti2_ide_data.png', 7, 1, 'data', 0, 'labimages/dti2_ide_data.png'),
    (1, 'labimages/dti2_sata_power.png', 7, 2, 'power', 1, 'labimages/dti2_sata_power.png'),
    (2, 'labimages/dti2_molex.png', 7, 2, 'power', 0, 'labimages/dti2_molex.png');
INSERT INTO DragNDrop_Imagetype2coord (Qid, SubQid, ctltop, ctlleft, Ctlwidth, ctlheight, ctlind) VALUES
    (7, 1, '90', '10', '210', '240', 1),
    (7, 1, '90', '10', '210', '240', 2),
    (7, 2, '90', '10', '210', '240', 3);

-- seed: issue 7 network labs (WAP, WAP1, WAP2)
-- devcoord: the diagram picture (PictureBox row, CtlPath = ord 6) and one Panel row per device,
-- hit box 100x100 from CtlLeft/CtlTop, devname = ord 8, devcat = ord 10. The WAP lab has no
-- diagram: its Panel row only names the access point (frmaccesspoint sets deviceused from it).
INSERT INTO devcoord (CtlName, CtlType, CtlTop, CtlLeft, CtlWidth, CtlHeight, CtlPath, qid, devname, devdesc, devcat) VALUES
    ('dev1', 'Panel', 0, 0, 100, 100, '', 8, 'AP1', 'Access point', 'AccessPoint'),
    ('pic1', 'PictureBox', 0, 0, 340, 100, 'netdgm\wap9.png', 9, '', '', ''),
    ('dev1', 'Panel', 0, 0, 100, 100, '', 9, 'PC1', 'PC', 'PC'),
    ('dev2', 'Panel', 0, 120, 100, 100, '', 9, 'SRV1', 'Server', 'Server'),
    ('dev3', 'Panel', 0, 240, 100, 100, '', 9, 'AP2', 'Access point', 'AccessPoint'),
    ('pic1', 'PictureBox', 0, 0, 220, 220, 'netdgm\wap10.png', 10, '', '', ''),
    ('dev1', 'Panel', 0, 0, 100, 100, '', 10, 'WS1', 'Work station', 'Work Station'),
    ('dev2', 'Panel', 0, 120, 100, 100, '', 10, 'SRV2', 'Server', 'Server'),
    ('dev3', 'Panel', 120, 0, 100, 100, '', 10, 'WPC1', 'Wireless PC', 'Wireless PC'),
    ('dev4', 'Panel', 120, 120, 100, 100, '', 10, 'AP3', 'Access point', 'AccessPoint');
-- waptypeques: what each device must hold; devfldans is the fetch_*_info key, and devfldtype
-- the same key (the answer file restores labsuccess by devtype and devfldtype).
INSERT INTO waptypeques (labind, devname, devtype, devvalue, devfldtype, devfldans) VALUES
    (8, 'AP1', 'accesspoint', '192.168.1.1#255.255.255.0', 'aplocalipaddmask', 'aplocalipaddmask'),
    (8, 'AP1', 'accesspoint', '192.168.1.100#50', 'apdhcpadd', 'apdhcpadd'),
    (8, 'AP1', 'accesspoint', 'CorpNet', 'ssidname', 'ssidname'),
    (8, 'AP1', 'accesspoint', 'Disabled', 'ssidbr', 'ssidbr'),
    (8, 'AP1', 'accesspoint', 'WPA2 Personal', 'wepmode', 'wepmode'),
    (8, 'AP1', 'accesspoint', 'Secure2024', 'weppass', 'weppass'),
    (8, 'AP1', 'accesspoint', '00:1A:2B:3C:4D:5E#yes', 'macfilter', 'macfilter'),
    (9, 'PC1', 'workstation', '192.168.1.10#255.255.255.0', 'staticipadd', 'staticipadd'),
    (9, 'PC1', 'workstation', '192.168.1.1', 'defaultgateway', 'defaultgateway'),
    (10, 'WPC1', 'wirelessworkstation', 'CorpNet', 'ssidname', 'ssidname'),
    (10, 'WPC1', 'wirelessworkstation', '192.168.1.20#255.255.255.0', 'staticipadd', 'staticipadd');
-- seed: issue 8 control-panel labs (CP) and the Windows 7 lab (w7)
-- uac (14) runs Valrifen's frmuseraccountsettings: one labex_subtype row per screen (layout file
-- under cplabs\, the screenshot named in it), the create-account flow ("admin1").
UPDATE labex_subtype SET expfilepath = 'cplabs\cp14_1.txt' WHERE labind = 14 AND labsubtype = 'uac';
INSERT INTO labex_subtype (labind, labsubtype, labsubind, expfilepath) VALUES
    (14, 'uac', 2, 'cplabs\cp14_2.txt'),
    (14, 'uac', 3, 'cplabs\cp14_3.txt'),
    (14, 'uac', 4, 'cplabs\cp14_4.txt'),
    (14, 'uac', 5, 'cplabs\cp14_5.txt');
-- The other CP labs run MiveMex's sim forms, opened with gintqid = lab_ind: their screens are
-- tbl_sim1_expfilepath rows and their answer a tbl_sim1quesans row with qid = the lab's index.
-- RD (12), ntfs (13) and wu (15) are frmwindows10labs' remote-desktop, disk-management and
-- auto-update sub-labs, w10 (18) its refresh-rate sub-lab, alc (16) the lockout threshold,
-- wu1 (17) the phone's Wi-Fi password.
INSERT INTO tbl_sim1_expfilepath (qid, subqtype, subqid, expfilepath) VALUES
    (12, 'w10', 1, 'cplabs\cp12_1.txt'),
    (12, 'w10', 2, 'cplabs\cp12_2.txt'),
    (13, 'w10', 1, 'cplabs\cp13_1.txt'),
    (13, 'w10', 2, 'cplabs\cp13_2.txt'),
    (13, 'w10', 3, 'cplabs\cp13_3.txt'),
    (15, 'w10', 1, 'cplabs\cp15_1.txt'),
    (15, 'w10', 2, 'cplabs\cp15_2.txt'),
    (15, 'w10', 3, 'cplabs\cp15_3.txt'),
    (16, 'alc', 1, 'cplabs\cp16_1.txt'),
    (16, 'alc', 2, 'cplabs\cp16_2.txt'),
    (16, 'alc', 3, 'cplabs\cp16_3.txt'),
    (16, 'alc', 4, 'cplabs\cp16_4.txt'),
    (16, 'alc', 5, 'cplabs\cp16_5.txt'),
    (17, 'mapp', 1, 'cplabs\cp17_1.txt'),
    (17, 'mapp', 2, 'cplabs\cp17_2.txt'),
    (17, 'mapp', 3, 'cplabs\cp17_3.txt'),
    (18, 'w10', 1, 'cplabs\cp18_1.txt'),
    (18, 'w10', 2, 'cplabs\cp18_2.txt'),
    (18, 'w10', 3, 'cplabs\cp18_3.txt');
INSERT INTO tbl_sim1quesans (qid, subqtype, corans, subqtype1) VALUES
    (12, 'w10', 'LABPC01', 'remotedesktop'),
    (13, 'w10', 'DATA', 'ntfs'),
    (15, 'w10', 'Automatic', 'autoupdate'),
    (16, 'alc', '5', 'alc'),
    (17, 'mapp', 'CorpWifi2024', 'wifi'),
    (18, 'w10', '5', 'refreshrate');
-- Modsavelabs grades every CP lab from labcpex_answers (expected answer against labuseranswers).
INSERT INTO labcpex_answers (labind, labanswers, labsubtype, labsubtype1) VALUES
    (12, 'LABPC01', 'RD', 'NA'),
    (13, 'DATA', 'ntfs', 'NA'),
    (14, 'admin1', 'uac', 'cruacc'),
    (15, 'Automatic', 'wu', 'NA'),
    (16, '5', 'alc', 'NA'),
    (17, 'CorpWifi2024', 'wu1', 'NA'),
    (18, '5', 'w10', 'NA');
-- w7 (11): frmwindows7features asks which device uses the driver file devname; devvalue is the
-- right device, userans the learner's choice.
INSERT INTO waptypeques (labind, devname, devtype, devvalue, devfldtype) VALUES
    (11, 'jgdkm32.sys', 'w7', 'Intel(R) HD Graphics', 'device');

-- seed: issue 8 the other user-account flows
-- frmuseraccountsettings runs whichever flow the lab's screens hold: the region names of its
-- layout files (chpass*, chuactype*, deluac*, uac*) choose the handler, labcpex_answers.labsubtype1
-- only places the back arrow ('chuactype' also shows the account type label). Each lab: desktop
-- (1), Control Panel (2), User Accounts (3), then the flow's own screens.
-- 19 change password (current "lanmelios", new "lanmelio"), 20 account type (Administrator),
-- 21 delete account ("removed"), 22 UAC slider (knob "Top#Left" at the uac6 stop: 34#64).
INSERT INTO labex_expln (labind, labqus, labtype, labbookmark) VALUES
    (19, 'Change a user account password', 'CP', 'lab19'),
    (20, 'Change a user account type', 'CP', 'lab20'),
    (21, 'Delete a user account', 'CP', 'lab21'),
    (22, 'User Account Control settings', 'CP', 'lab22');
INSERT INTO labex_subtype (labind, labsubtype, labsubind, expfilepath) VALUES
    (19, 'uac', 1, 'cplabs\cp19_1.txt'),
    (19, 'uac', 2, 'cplabs\cp19_2.txt'),
    (19, 'uac', 3, 'cplabs\cp19_3.txt'),
    (19, 'uac', 4, 'cplabs\cp19_4.txt'),
    (20, 'uac', 1, 'cplabs\cp20_1.txt'),
    (20, 'uac', 2, 'cplabs\cp20_2.txt'),
    (20, 'uac', 3, 'cplabs\cp20_3.txt'),
    (20, 'uac', 4, 'cplabs\cp20_4.txt'),
    (20, 'uac', 5, 'cplabs\cp20_5.txt'),
    (21, 'uac', 1, 'cplabs\cp21_1.txt'),
    (21, 'uac', 2, 'cplabs\cp21_2.txt'),
    (21, 'uac', 3, 'cplabs\cp21_3.txt'),
    (21, 'uac', 4, 'cplabs\cp21_4.txt'),
    (21, 'uac', 5, 'cplabs\cp21_5.txt'),
    (21, 'uac', 6, 'cplabs\cp21_6.txt'),
    (21, 'uac', 7, 'cplabs\cp21_7.txt'),
    (22, 'uac', 1, 'cplabs\cp22_1.txt'),
    (22, 'uac', 2, 'cplabs\cp22_2.txt'),
    (22, 'uac', 3, 'cplabs\cp22_3.txt'),
    (22, 'uac', 4, 'cplabs\cp22_4.txt');
INSERT INTO labcpex_answers (labind, labanswers, labsubtype, labsubtype1) VALUES
    (19, 'lanmelios#lanmelio#lanmelio', 'uac', 'chpass'),
    (20, 'admin', 'uac', 'chuactype'),
    (21, 'removed', 'uac', 'deluac'),
    (22, '34#64', 'uac', 'uac');

-- seed: issue 3 MiveMex sim questions
-- The sim questions of the exam mode window (frmmode): alc 101-102 (frmaccountlockoutpolicy),
-- mapp 103-104 (frmmobiledevicelab), w10 111-133 (frmwindows10labs, one per sub-lab, named by
-- subqtype1). One tbl_sim1_expfilepath row per screen: its layout file and picture are in sim/,
-- coransimage the correct-answer pictures that frmsim3showcorans cycles.
INSERT INTO tbl_sim1quesans (qid, subqid, subqtype, corans, userans, subqtype1) VALUES
    (101, 1, 'alc', '5', 'NA', 'alc'),
    (102, 1, 'alc', 'enabled', 'NA', 'alcpw'),
    (103, 1, 'mapp', 'cert@1234', 'NA', 'wifi'),
    (104, 1, 'mapp', 'user@example.com#cert@123#test', 'NA', 'email'),
    (111, 1, 'w10', 'no', 'NA', 'startup'),
    (112, 1, 'w10', '5', 'NA', 'refreshrate'),
    (113, 1, 'w10', '4#5#2#3', 'NA', 'powersleep'),
    (114, 1, 'w10', 'LABPC01', 'NA', 'remotedesktop'),
    (115, 1, 'w10', 'Test#pass#pass', 'NA', 'createuser'),
    (116, 1, 'w10', '41#81', 'NA', 'uac'),
    (117, 1, 'w10', 'aplus@123#aplus@123#', 'NA', 'changepassword'),
    (118, 1, 'w10', 'removed', 'NA', 'removeuser'),
    (119, 1, 'w10', 'Administrator', 'NA', 'accounttype'),
    (120, 1, 'w10', '1', 'NA', 'backuprestore'),
    (121, 1, 'w10', 'user@outlook.com#pass123#ccnalabs', 'NA', 'onedrive'),
    (122, 1, 'w10', 'backup', 'NA', 'backupdrive'),
    (123, 1, 'w10', 'aplusnewlabs', 'NA', 'restorebackup'),
    (124, 1, 'w10', 'Aplus@123#b2#b1', 'NA', 'bitlocker'),
    (125, 1, 'w10', 'DATA', 'NA', 'ntfs'),
    (126, 1, 'w10', 'updated', 'NA', 'ugraphic'),
    (127, 1, 'w10', 'user@outlook.com#Teams@123#Sales', 'NA', 'mtcreateteam'),
    (128, 1, 'w10', 'user@outlook.com#Teams@123#join', 'NA', 'mtjointeam'),
    (129, 1, 'w10', 'ON', 'NA', 'locservice'),
    (130, 1, 'w10', 'ON', 'NA', 'cameraaccess'),
    (131, 1, 'w10', '5#enabled', 'NA', 'screenlock'),
    (132, 1, 'w10', 'uninstall', 'NA', 'uninstall'),
    (133, 1, 'w10', 'Disabled', 'NA', 'autoupdate');
INSERT INTO tbl_sim1_expfilepath (qid, subqtype, subqid, expfilepath, formsize, coransimage) VALUES
    (101, 'alc', 1, 'sim/alc_threshold_1.txt', '', 'sim/alc_threshold_ans1.jpg'),
    (101, 'alc', 2, 'sim/alc_threshold_2.txt', '', 'NA'),
    (101, 'alc', 3, 'sim/alc_threshold_3.txt', '', 'NA'),
    (101, 'alc', 4, 'sim/alc_threshold_4.txt', '', 'NA'),
    (101, 'alc', 5, 'sim/alc_threshold_5.txt', '', 'sim/alc_threshold_ans2.jpg'),
    (102, 'alc', 1, 'sim/alc_password_1.txt', '', 'sim/alc_password_ans1.jpg'),
    (102, 'alc', 2, 'sim/alc_password_2.txt', '', 'NA'),
    (102, 'alc', 3, 'sim/alc_password_3.txt', '', 'NA'),
    (102, 'alc', 4, 'sim/alc_password_4.txt', '', 'NA'),
    (102, 'alc', 5, 'sim/alc_password_5.txt', '', 'sim/alc_password_ans2.jpg'),
    (103, 'mapp', 1, 'sim/mob_wifi_1.txt', '', 'sim/mob_wifi_ans1.jpg'),
    (103, 'mapp', 2, 'sim/mob_wifi_2.txt', '', 'NA'),
    (103, 'mapp', 3, 'sim/mob_wifi_3.txt', '', 'NA'),
    (103, 'mapp', 4, 'sim/mob_wifi_4.txt', '', 'sim/mob_wifi_ans2.jpg'),
    (104, 'mapp', 1, 'sim/mob_email_1.txt', '', 'sim/mob_email_ans1.jpg'),
    (104, 'mapp', 2, 'sim/mob_email_2.txt', '', 'NA'),
    (104, 'mapp', 3, 'sim/mob_email_3.txt', '', 'NA'),
    (104, 'mapp', 4, 'sim/mob_email_4.txt', '', 'NA'),
    (104, 'mapp', 5, 'sim/mob_email_5.txt', '', 'NA'),
    (104, 'mapp', 6, 'sim/mob_email_6.txt', '', 'NA'),
    (104, 'mapp', 7, 'sim/mob_email_7.txt', '', 'NA'),
    (104, 'mapp', 8, 'sim/mob_email_8.txt', '', 'NA'),
    (104, 'mapp', 9, 'sim/mob_email_9.txt', '', 'NA'),
    (104, 'mapp', 10, 'sim/mob_email_10.txt', '', 'NA'),
    (104, 'mapp', 11, 'sim/mob_email_11.txt', '', 'NA'),
    (104, 'mapp', 12, 'sim/mob_email_12.txt', '', 'NA'),
    (104, 'mapp', 13, 'sim/mob_email_13.txt', '', 'sim/mob_email_ans2.jpg'),
    (111, 'w10', 1, 'sim/w10_startup_1.txt', '', 'sim/w10_startup_ans1.jpg'),
    (111, 'w10', 2, 'sim/w10_startup_2.txt', '', 'NA'),
    (111, 'w10', 3, 'sim/w10_startup_3.txt', '', 'sim/w10_startup_ans2.jpg'),
    (112, 'w10', 1, 'sim/w10_refreshrate_1.txt', '', 'sim/w10_refreshrate_ans1.jpg'),
    (112, 'w10', 2, 'sim/w10_refreshrate_2.txt', '', 'NA'),
    (112, 'w10', 3, 'sim/w10_refreshrate_3.txt', '', 'sim/w10_refreshrate_ans2.jpg'),
    (113, 'w10', 1, 'sim/w10_powersleep_1.txt', '', 'sim/w10_powersleep_ans1.jpg'),
    (113, 'w10', 2, 'sim/w10_powersleep_2.txt', '', 'NA'),
    (113, 'w10', 3, 'sim/w10_powersleep_3.txt', '', 'sim/w10_powersleep_ans2.jpg'),
    (114, 'w10', 1, 'sim/w10_remotedesktop_1.txt', '', 'sim/w10_remotedesktop_ans1.jpg'),
    (114, 'w10', 2, 'sim/w10_remotedesktop_2.txt', '', 'sim/w10_remotedesktop_ans2.jpg'),
    (115, 'w10', 1, 'sim/w10_createuser_1.txt', '', 'sim/w10_createuser_ans1.jpg'),
    (115, 'w10', 2, 'sim/w10_createuser_2.txt', '', 'NA'),
    (115, 'w10', 3, 'sim/w10_createuser_3.txt', '', 'NA'),
    (115, 'w10', 4, 'sim/w10_createuser_4.txt', '', 'sim/w10_createuser_ans2.jpg'),
    (116, 'w10', 1, 'sim/w10_uac_1.txt', '', 'sim/w10_uac_ans1.jpg'),
    (116, 'w10', 2, 'sim/w10_uac_2.txt', '', 'NA'),
    (116, 'w10', 3, 'sim/w10_uac_3.txt', '', 'sim/w10_uac_ans2.jpg'),
    (117, 'w10', 1, 'sim/w10_changepassword_1.txt', '', 'sim/w10_changepassword_ans1.jpg'),
    (117, 'w10', 2, 'sim/w10_changepassword_2.txt', '', 'NA'),
    (117, 'w10', 3, 'sim/w10_changepassword_3.txt', '', 'NA'),
    (117, 'w10', 4, 'sim/w10_changepassword_4.txt', '', 'NA'),
    (117, 'w10', 5, 'sim/w10_changepassword_5.txt', '', 'sim/w10_changepassword_ans2.jpg'),
    (118, 'w10', 1, 'sim/w10_removeuser_1.txt', '', 'sim/w10_removeuser_ans1.jpg'),
    (118, 'w10', 2, 'sim/w10_removeuser_2.txt', '', 'NA'),
    (118, 'w10', 3, 'sim/w10_removeuser_3.txt', '', 'NA'),
    (118, 'w10', 4, 'sim/w10_removeuser_4.txt', '', 'sim/w10_removeuser_ans2.jpg'),
    (119, 'w10', 1, 'sim/w10_accounttype_1.txt', '', 'sim/w10_accounttype_ans1.jpg'),
    (119, 'w10', 2, 'sim/w10_accounttype_2.txt', '', 'NA'),
    (119, 'w10', 3, 'sim/w10_accounttype_3.txt', '', 'NA'),
    (119, 'w10', 4, 'sim/w10_accounttype_4.txt', '', 'sim/w10_accounttype_ans2.jpg'),
    (120, 'w10', 1, 'sim/w10_backuprestore_1.txt', '', 'sim/w10_backuprestore_ans1.jpg'),
    (120, 'w10', 2, 'sim/w10_backuprestore_2.txt', '', 'NA'),
    (120, 'w10', 3, 'sim/w10_backuprestore_3.txt', '', 'NA'),
    (120, 'w10', 4, 'sim/w10_backuprestore_4.txt', '', 'sim/w10_backuprestore_ans2.jpg'),
    (121, 'w10', 1, 'sim/w10_onedrive_1.txt', '', 'sim/w10_onedrive_ans1.jpg'),
    (121, 'w10', 2, 'sim/w10_onedrive_2.txt', '', 'NA'),
    (121, 'w10', 3, 'sim/w10_onedrive_3.txt', '', 'NA'),
    (121, 'w10', 4, 'sim/w10_onedrive_4.txt', '', 'NA'),
    (121, 'w10', 5, 'sim/w10_onedrive_5.txt', '', 'NA'),
    (121, 'w10', 6, 'sim/w10_onedrive_6.txt', '', 'NA'),
    (121, 'w10', 7, 'sim/w10_onedrive_7.txt', '', 'NA'),
    (121, 'w10', 8, 'sim/w10_onedrive_8.txt', '', 'sim/w10_onedrive_ans2.jpg'),
    (122, 'w10', 1, 'sim/w10_backupdrive_1.txt', '', 'sim/w10_backupdrive_ans1.jpg'),
    (122, 'w10', 2, 'sim/w10_backupdrive_2.txt', '', 'NA'),
    (122, 'w10', 3, 'sim/w10_backupdrive_3.txt', '', 'sim/w10_backupdrive_ans2.jpg'),
    (123, 'w10', 1, 'sim/w10_restorebackup_1.txt', '', 'sim/w10_restorebackup_ans1.jpg'),
    (123, 'w10', 2, 'sim/w10_restorebackup_2.txt', '', 'NA'),
    (123, 'w10', 3, 'sim/w10_restorebackup_3.txt', '', 'sim/w10_restorebackup_ans2.jpg'),
    (124, 'w10', 1, 'sim/w10_bitlocker_1.txt', '', 'sim/w10_bitlocker_ans1.jpg'),
    (124, 'w10', 2, 'sim/w10_bitlocker_2.txt', '', 'NA'),
    (124, 'w10', 3, 'sim/w10_bitlocker_3.txt', '', 'NA'),
    (124, 'w10', 4, 'sim/w10_bitlocker_4.txt', '', 'NA'),
    (124, 'w10', 5, 'sim/w10_bitlocker_5.txt', '', 'NA'),
    (124, 'w10', 6, 'sim/w10_bitlocker_6.txt', '', 'NA'),
    (124, 'w10', 7, 'sim/w10_bitlocker_7.txt', '', 'sim/w10_bitlocker_ans2.jpg'),
    (125, 'w10', 1, 'sim/w10_ntfs_1.txt', '', 'sim/w10_ntfs_ans1.jpg'),
    (125, 'w10', 2, 'sim/w10_ntfs_2.txt', '', 'NA'),
    (125, 'w10', 3, 'sim/w10_ntfs_3.txt', '', 'sim/w10_ntfs_ans2.jpg'),
    (126, 'w10', 1, 'sim/w10_graphics_1.txt', '', 'sim/w10_graphics_ans1.jpg'),
    (126, 'w10', 2, 'sim/w10_graphics_2.txt', '', 'NA'),
    (126, 'w10', 3, 'sim/w10_graphics_3.txt', '', 'NA'),
    (126, 'w10', 4, 'sim/w10_graphics_4.txt', '', 'sim/w10_graphics_ans2.jpg'),
    (127, 'w10', 1, 'sim/w10_teamcreate_1.txt', '', 'sim/w10_teamcreate_ans1.jpg'),
    (127, 'w10', 2, 'sim/w10_teamcreate_2.txt', '', 'NA'),
    (127, 'w10', 3, 'sim/w10_teamcreate_3.txt', '', 'NA'),
    (127, 'w10', 4, 'sim/w10_teamcreate_4.txt', '', 'NA'),
    (127, 'w10', 5, 'sim/w10_teamcreate_5.txt', '', 'NA'),
    (127, 'w10', 6, 'sim/w10_teamcreate_6.txt', '', 'sim/w10_teamcreate_ans2.jpg'),
    (128, 'w10', 1, 'sim/w10_teamjoin_1.txt', '', 'sim/w10_teamjoin_ans1.jpg'),
    (128, 'w10', 2, 'sim/w10_teamjoin_2.txt', '', 'NA'),
    (128, 'w10', 3, 'sim/w10_teamjoin_3.txt', '', 'NA'),
    (128, 'w10', 4, 'sim/w10_teamjoin_4.txt', '', 'NA'),
    (128, 'w10', 5, 'sim/w10_teamjoin_5.txt', '', 'sim/w10_teamjoin_ans2.jpg'),
    (129, 'w10', 1, 'sim/w10_location_1.txt', '', 'sim/w10_location_ans1.jpg'),
    (129, 'w10', 2, 'sim/w10_location_2.txt', '', 'NA'),
    (129, 'w10', 3, 'sim/w10_location_3.txt', '', 'sim/w10_location_ans2.jpg'),
    (130, 'w10', 1, 'sim/w10_camera_1.txt', '', 'sim/w10_camera_ans1.jpg'),
    (130, 'w10', 2, 'sim/w10_camera_2.txt', '', 'sim/w10_camera_ans2.jpg'),
    (131, 'w10', 1, 'sim/w10_screenlock_1.txt', '', 'sim/w10_screenlock_ans1.jpg'),
    (131, 'w10', 2, 'sim/w10_screenlock_2.txt', '', 'NA'),
    (131, 'w10', 3, 'sim/w10_screenlock_3.txt', '', 'sim/w10_screenlock_ans2.jpg'),
    (132, 'w10', 1, 'sim/w10_uninstall_1.txt', '960#700', 'sim/w10_uninstall_ans1.jpg'),
    (132, 'w10', 2, 'sim/w10_uninstall_2.txt', '960#700', 'sim/w10_uninstall_ans2.jpg'),
    (133, 'w10', 1, 'sim/w10_autoupdate_1.txt', '', 'sim/w10_autoupdate_ans1.jpg'),
    (133, 'w10', 2, 'sim/w10_autoupdate_2.txt', '', 'NA'),
    (133, 'w10', 3, 'sim/w10_autoupdate_3.txt', '', 'sim/w10_autoupdate_ans2.jpg');
