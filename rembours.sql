-- rembours.mdb, the database of the three programs: the build makes it from this file, beside
-- the programs, and keeps one that is already there.

-- Loan schedule printed by 001_SOLNENIA (Form1, Imprimer): one row a payment.
CREATE TABLE amortissements (
    "capital-initial" DOUBLE,
    mensualite DOUBLE,
    taux DOUBLE,
    duree DOUBLE,
    periode TEXT,
    capital DOUBLE,
    echeance DATETIME,
    cle INTEGER,
    interet DOUBLE,
    rembourse DOUBLE,
    solde DOUBLE
);

-- Rate scales of 003_IXBENEX (BAREMES, CALCUL REMBOURSEMENTS).
CREATE TABLE RBT (
    cle INTEGER PRIMARY KEY AUTOINCREMENT,
    type TEXT,
    chevaux TEXT,
    T1K DOUBLE,
    T1 DOUBLE,
    T2K DOUBLE,
    T2 DOUBLE,
    AJ DOUBLE,
    T3 DOUBLE
);

-- Allowance printed by 003_IXBENEX (Form1, Imprimer): the row with cle 3, made by the first
-- print and overwritten by each later one.
CREATE TABLE remboursements (
    cle INTEGER DEFAULT 3,
    date DATETIME,
    type TEXT,
    chevaux TEXT,
    tranche TEXT,
    taux DOUBLE,
    nom TEXT,
    vehicule TEXT,
    affaire TEXT,
    kms DOUBLE,
    ajout DOUBLE,
    montant DOUBLE,
    edite SMALLINT
);
