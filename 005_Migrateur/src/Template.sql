-- Template.mdb: the empty herd database that Migre and Form2 copy from Chemin to Dsa\a<herd>.dsa.
-- The build makes it with sqlite3 (the Jet stand-in in stubs/OleDb opens it as SQLite); copy it
-- into Chemin. Each table takes the values of the INSERT lines of a herd's script in this order.
CREATE TABLE InfoTroupeau (NoTroupeau TEXT, Nom TEXT, Proprietaire TEXT, DateExport TEXT);
CREATE TABLE Selecteurs (NoTroupeau TEXT, Selecteur TEXT, Valeur TEXT);
CREATE TABLE Animal (NoAnimal TEXT, Nom TEXT, Race TEXT, DateNaissance TEXT);
CREATE TABLE Evenement (NoAnimal TEXT, DateEvenement TEXT, Code TEXT, Information TEXT);
CREATE TABLE Velage (NoAnimal TEXT, DateVelage TEXT, Lactation INTEGER, Veau TEXT);
CREATE TABLE Production (NoAnimal TEXT, Lactation INTEGER, Lait REAL, Gras REAL, Proteine REAL);
CREATE TABLE Reservoir (DateReservoir TEXT, Lait REAL, Gras REAL, Proteine REAL, CCS INTEGER);
CREATE TABLE Quota (Annee INTEGER, Quota REAL);
CREATE TABLE Limbes (NoAnimal TEXT, DateLimbes TEXT, Raison TEXT);
CREATE TABLE NbrVeauAnne (Annee INTEGER, NbrVeaux INTEGER);
CREATE TABLE ActesRegie (NoAnimal TEXT, DateActe TEXT, Acte TEXT);
