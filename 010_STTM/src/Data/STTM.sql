-- The program's data file (built into Infragistics.Win.UltraWinData.v6.3.dll beside STTM.exe by the build
-- with the sqlite3 tool). A few shabads from Guru Granth Sahib (G), Dasam Granth (D) and Bhai Gurdas (B),
-- Gurmukhi in the GurbaniAkhar ASCII encoding. English renderings are plain ones written for this sample.
-- FirstLetterStr: ",ccc,ccc," = the ASCII codes of each word's first letter (sihari, typed before its letter, is skipped);
-- FirstLetterEng: the first letters of the English words, lower case, k written as c; MainLetters: the words without vowel signs;
-- Bisram: 1-based positions where a pause comma goes (StartupModule.InsertSeparators). For source B, PageNo is the Vaar and LineNo the Pauri.
CREATE TABLE Raag (RaagID INTEGER PRIMARY KEY, RaagEnglish TEXT);
CREATE TABLE Writer (WriterID INTEGER PRIMARY KEY, WriterEnglish TEXT);
CREATE TABLE Shabad (ID INTEGER PRIMARY KEY, ShabadID INTEGER, SourceID TEXT, PageNo DOUBLE, LineNo INTEGER, RaagID INTEGER, WriterID INTEGER,
  Gurmukhi TEXT, English TEXT, Bisram TEXT, MainLetters TEXT, FirstLetterStr TEXT, FirstLetterEng TEXT);
CREATE INDEX ShabadShabadID ON Shabad (ShabadID);
CREATE INDEX ShabadPageNo ON Shabad (PageNo);
CREATE INDEX ShabadSourceID ON Shabad (SourceID);
INSERT INTO Raag VALUES (0, 'No Raag');
INSERT INTO Raag VALUES (1, 'Jap');
INSERT INTO Raag VALUES (7, 'Gauree');
INSERT INTO Raag VALUES (22, 'Raamkalee');
INSERT INTO Raag VALUES (36, 'Salok');
INSERT INTO Writer VALUES (1, 'Guru Nanak Dev Jee');
INSERT INTO Writer VALUES (3, 'Guru Amar Daas Jee');
INSERT INTO Writer VALUES (5, 'Guru Arjan Dev Jee');
INSERT INTO Writer VALUES (6, 'Guru Tegh Bahadur Jee');
INSERT INTO Writer VALUES (12, 'Bhagat Kabeer Jee');
INSERT INTO Writer VALUES (22, 'Bhai Gurdaas Jee');
INSERT INTO Writer VALUES (47, 'Guru Gobind Singh Jee');
INSERT INTO Shabad VALUES (1, 1, 'G', 1, 1, 1, 1, '<> siq nwmu krqw purKu inrBau inrvYru Akwl mUriq AjUnI sYBM gur pRswid ]', 'There is one God, whose name is truth, the maker of all, without fear, without hate, timeless in form, never born, self-existent, known by the Guru''s grace.', '', 'sq nm krq prK nrBa nrvr Akl mrq Ajn sB gr psd', ',115,110,107,112,110,110,065,109,065,115,103,112,', 'tiogwnittmoawfwhtifnbsecbtgg');
INSERT INTO Shabad VALUES (2, 1, 'G', 1, 2, 1, 1, '] jpu ]', 'Jap: recite.', '', 'jp', ',106,', 'jr');
INSERT INTO Shabad VALUES (3, 1, 'G', 1, 3, 1, 1, 'Awid scu jugwid scu ]', 'True in the beginning, true through the ages.', '', 'Ad sc jgd sc', ',065,115,106,115,', 'titbttta');
INSERT INTO Shabad VALUES (4, 1, 'G', 1, 4, 1, 1, 'hY BI scu nwnk hosI BI scu ]1]', 'True now, says Nanak, and true he shall ever be. ||1||', '', 'h B sc nnk hs B sc', ',104,066,115,110,104,066,115,', 'tnsnathseb');
INSERT INTO Shabad VALUES (5, 2, 'G', 1, 1, 1, 1, 'socY soic n hoveI jy socI lK vwr ]', 'By thinking he cannot be known, though one thinks a hundred thousand times.', '18', 'sc sc n hve j sc lK vr', ',115,115,110,104,106,115,108,118,', 'bthcbctotahtt');
INSERT INTO Shabad VALUES (6, 2, 'G', 1, 2, 1, 1, 'cupY cup n hoveI jy lwie rhw ilv qwr ]', 'By keeping silent, inner silence does not come, though one stays fixed in deep attention.', '17', 'cp cp n hve j le rh lv qr', ',099,099,110,104,106,108,114,108,113,', 'bcsisdnctosfida');
INSERT INTO Shabad VALUES (7, 2, 'G', 1, 3, 1, 1, 'BuiKAw BuK n auqrI jy bMnw purIAw Bwr ]', 'The hunger of the hungry is not stilled, though one gathers loads of the worlds'' goods.', '19', 'BKA BK n aqr j bn prA Br', ',066,066,110,097,106,098,112,066,', 'thothinstoglotwg');
INSERT INTO Shabad VALUES (8, 2, 'G', 1, 4, 1, 1, 'shs isAwxpw lK hoih q iek n clY nwil ]', 'A thousand or a hundred thousand clever tricks, not one goes along in the end.', '20', 'shs sAxp lK hh q ek n cl nl', ',115,115,108,104,113,101,110,099,110,', 'atoahtctnogaite');
INSERT INTO Shabad VALUES (9, 2, 'G', 1, 5, 1, 1, 'ikv sicAwrw hoeIAY ikv kUVY qutY pwil ]', 'So how is one to become true, and how is the wall of falsehood torn down?', '19', 'kv scAr heA kv kV qt pl', ',107,115,104,107,107,113,112,', 'shiotbtahitwoftd');
INSERT INTO Shabad VALUES (10, 2, 'G', 1, 6, 1, 1, 'hukim rjweI clxw nwnk iliKAw nwil ]1]', 'By walking in the way of his command and will, says Nanak, as it is written. ||1||', '17', 'hkm rje clx nnk lKA nl', ',104,114,099,110,108,110,', 'bwitwohcawsnaiiw');
INSERT INTO Shabad VALUES (11, 3, 'G', 268, 1, 7, 5, 'qU Twkuru qum pih Ardwis ]', 'You are the Lord and Master; to you I make my prayer.', '', 'q Tkr qm ph Ards', ',113,084,113,112,065,', 'yatlamtyimmp');
INSERT INTO Shabad VALUES (12, 3, 'G', 268, 2, 7, 5, 'jIau ipMfu sBu qyrI rwis ]', 'This soul and body are all your gift.', '', 'ja pf sB qr rs', ',106,112,115,113,114,', 'tsabaayg');
INSERT INTO Shabad VALUES (13, 3, 'G', 268, 3, 7, 5, 'qum mwq ipqw hm bwirk qyry ]', 'You are our mother and father; we are your children.', '', 'qm mq pq hm brk qr', ',113,109,112,104,098,113,', 'yaomafwayc');
INSERT INTO Shabad VALUES (14, 3, 'G', 268, 4, 7, 5, 'qumrI ikrpw mih sUK Gnyry ]', 'In your grace there is much peace.', '', 'qmr krp mh sK Gnr', ',113,107,109,115,071,', 'iygtimp');
INSERT INTO Shabad VALUES (15, 4, 'G', 917, 1, 22, 3, 'AnMdu BieAw myrI mwey siqgurU mY pwieAw ]', 'Bliss has come, O my mother, for I have found the True Guru.', '22', 'And BeA mr me sqgr m peA', ',065,066,109,109,115,109,112,', 'bhcommfihfttg');
INSERT INTO Shabad VALUES (16, 4, 'G', 917, 2, 22, 3, 'siqguru q pwieAw shj syqI min vjIAw vwDweIAw ]', 'I have found the True Guru with ease, and songs of joy ring in my mind.', '26', 'sqgr q peA shj sq mn vjA vDeA', ',115,113,112,115,115,109,118,118,', 'ihfttgweasojrimm');
INSERT INTO Shabad VALUES (17, 4, 'G', 917, 3, 22, 3, 'rwg rqn prvwr prIAw sbd gwvx AweIAw ]', 'The jewelled melodies and their families have come to sing the Word.', '20', 'rg rqn prvr prA sbd gvx AeA', ',114,114,112,112,115,103,065,', 'tjmatfhctstw');
INSERT INTO Shabad VALUES (18, 4, 'G', 917, 4, 22, 3, 'sbdo q gwvhu hrI kyrw min ijnI vswieAw ]', 'Sing the Word of the Lord, you who have set him in your mind.', '22', 'sbd q gvh hr kr mn jn vseA', ',115,113,103,104,107,109,106,118,', 'stwotlywhshiym');
INSERT INTO Shabad VALUES (19, 4, 'G', 917, 5, 22, 3, 'khY nwnku AnMdu hoAw siqgurU mY pwieAw ]1]', 'Says Nanak, bliss has come, for I have found the True Guru. ||1||', '21', 'kh nnk And hA sqgr m peA', ',107,110,065,104,115,109,112,', 'snbhcfihfttg');
INSERT INTO Shabad VALUES (20, 5, 'G', 1375, 1, 36, 12, 'kbIr myrw muJ mih ikCu nhI jo ikCu hY so qyrw ]', 'Kabeer, nothing in me is mine; whatever there is, is yours.', '27', 'kbr mr mJ mh kC nh j kC h s qr', ',107,109,109,109,107,110,106,107,104,115,113,', 'cnimimwtiiy');
INSERT INTO Shabad VALUES (21, 5, 'G', 1375, 2, 36, 12, 'qyrw quJ kau saupqy ikAw lwgY myrw ]203]', 'If I hand over to you what is yours, what does it cost me? ||203||', '', 'qr qJ ka sapq kA lg mr', ',113,113,107,115,107,108,109,', 'iihotywiywdicm');
INSERT INTO Shabad VALUES (22, 6, 'G', 1426, 1, 36, 6, 'gun goibMd gwieE nhI jnmu AkwrQ kInu ]', 'You did not sing the praises of the Lord of the world; you have wasted this life.', '21', 'gn gbd geE nh jnm AkrQ kn', ',103,103,103,110,106,065,107,', 'ydnstpotlotwyhwtl');
INSERT INTO Shabad VALUES (23, 6, 'G', 1426, 2, 36, 6, 'khu nwnk hir Bju mnw ijh ibiD jl kau mInu ]1]', 'Says Nanak, meditate on the Lord, O mind, as the fish lives in water. ||1||', '21', 'kh nnk hr Bj mn jh bD jl ka mn', ',107,110,104,066,109,106,098,106,107,109,', 'snmotlomatfliw');
INSERT INTO Shabad VALUES (24, 7, 'D', 99, 1, 0, 47, 'dyh isvw bru moih iehY suB krmn qy kbhUM n trO ]', 'O Lord, grant me this boon, that I never turn back from good deeds.', '23', 'dh sv br mh eh sB krmn q kbh n tr', ',100,115,098,109,101,115,107,113,107,110,116,', 'olgmtbtintbfgd');
INSERT INTO Shabad VALUES (25, 7, 'D', 99, 2, 0, 47, 'n frO Ar sO jb jwie lrO inscY kr ApunI jIq krO ]', 'That I not fear the foe when I go to fight, and win my victory with resolve.', '24', 'n fr Ar s jb je lr nsc kr Apn jq kr', ',110,102,065,115,106,106,108,110,107,065,106,107,', 'tinftfwigtfawmvwr');
INSERT INTO Shabad VALUES (26, 8, 'B', 1, 1, 0, 22, 'nmskwr gurdyv ko siqnwmu ijsu mMqR suxwieAw ]', 'I bow to the divine Guru, who taught me the mantra of the true Name.', '17', 'nmskr grdv k sqnm js mq sxeA', ',110,103,107,115,106,109,115,', 'ibttdgwtmtmottn');
INSERT INTO Shabad VALUES (27, 8, 'B', 1, 1, 0, 22, 'Bvjl ivcoN kiF kY mukiq pdwrQ mwih smwieAw ]', 'Pulling me out of the world-ocean, he merged me into the gift of freedom.', '18', 'Bvjl vc kF k mkq pdrQ mh smeA', ',066,118,107,107,109,112,109,115,', 'pmootwohmmitgof');
INSERT INTO Shabad VALUES (28, 8, 'B', 1, 1, 0, 22, 'jnm mrx Bau kitAw sMsw rog ivjog imtwieAw ]', 'He cut away the fear of birth and death, and erased the sickness of doubt and separation.', '18', 'jnm mrx Ba ktA ss rg vjg mteA', ',106,109,066,107,115,114,118,109,', 'hcatfobadaetsodas');
