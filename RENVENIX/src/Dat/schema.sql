-- Tabelle di configurazione lette e scritte dalla libreria (PostgreSQL). NomDb e' lo schema che le
-- contiene (qui public); le tabelle dei dati (idkey, ...) sono del programma che usa la libreria.

-- Registro dei programmi e dei loro database (clsLoaSctDat.loadSctAccDat, GesTab, RENVENIXTreeNode)
CREATE TABLE opzprgsui (
    nom text,
    nomdb text,
    nomfilsrv text,
    nomwebsrv text,
    datpro text,
    cnnstr text,
    tabcnf text
);

-- Configurazione delle maschere, una riga per tabgen (sctAccDat.NomTabOpzCnf)
CREATE TABLE opzcnf (
    tabgen text,
    dbrifele text,
    tabcnfcmpele text,
    tabcnfnod text,
    tabgenele text,
    nomtabreaele text,
    strsqlele text,
    strsqlelenew text,
    strsqlres text,
    titfrmele text,
    strsqlsum text,
    dbrifsin text,
    strnomgstsin text,
    tabcnfcmpsin text,
    tabgensin text,
    nomtabreasin text,
    strsqlsin text,
    titfrmsin text,
    strnomtabstr text,
    vistredat boolean
);

-- Campi dell'elenco (RENVENIXDataGrid, RENVENIXPanRch)
CREATE TABLE tabcnfcmpele (
    rifopzcnftabgenele text,
    nomcmp text,
    riftipcnt text,
    nomext text,
    dimw integer
);

-- Campi del dettaglio; ntl e ntlo rimandano a un'altra tabella (RENVENIXPanRch)
CREATE TABLE tabcnfcmpsin (
    rifopzcnftabgen text,
    riftipcnt text,
    strnomcmpvis text,
    dbrif text
);

-- Tipi di nodo dell'albero (RENVENIXTreeNode: sctFrmGstEdi.strNomTabCnfNod)
CREATE TABLE tabcnfnod (
    idkey text PRIMARY KEY,
    nomtab text,
    ico integer,
    dbrif text,
    est text
);

-- Figli ammessi sotto ogni tipo di nodo
CREATE TABLE tabgstnod (
    rifpad text,
    riffig text,
    nomcmprifpad text
);

-- Cartella locale di lavoro per tabella, stazione e utente (RENVENIXTreeData)
CREATE TABLE tabpthlav (
    rifnod text,
    nomsta text,
    nomute text,
    pthloc text
);
