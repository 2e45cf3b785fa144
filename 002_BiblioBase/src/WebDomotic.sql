-- Base WebDomotic : les tables que lit et écrit BiblioBase, colonnes dans l'ordre où le code les lit.
CREATE TABLE Maison (id_maison integer PRIMARY KEY, nom_maison varchar(50), nom_utilisateur varchar(50), pass_utilisateur varchar(50), port_com integer);
CREATE TABLE Capteur (id_capteur integer PRIMARY KEY, nom_capteur varchar(50), lieu_capteur varchar(100), timing_capteur integer, maison integer);
CREATE TABLE Relai (id_relai integer PRIMARY KEY, nom_relai varchar(50), timing_relai integer, description_relai varchar(100), maison integer);
-- L'INSERT d'Action donne quatre valeurs : id_action, en série, vient en dernier.
CREATE TABLE Action (nom_action varchar(100), date_action timestamp, fait integer, relai integer, id_action serial PRIMARY KEY);
CREATE TABLE Releve (valeur_releve numeric, date_releve timestamp, capteur integer);

INSERT INTO Maison VALUES (1, 'Maison', 'utilisateur', 'motdepasse', 1);
-- Timing des capteurs en minutes, impulsion des relais en secondes.
INSERT INTO Capteur VALUES (1, 'Sonde de température 1', 'Salon', 15, 1), (2, 'Sonde de température 2', 'Chambre', 15, 1),
  (3, 'Sonde de température 3', 'Extérieur', 15, 1), (4, 'Sonde de lumière 1', 'Salon', 15, 1), (5, 'Sonde de lumière 2', 'Extérieur', 15, 1);
INSERT INTO Relai VALUES (1, 'Relai 1', 2, 'Lumière du salon', 1), (2, 'Relai 2', 2, 'Chauffage', 1), (3, 'Relai 3', 2, 'Porte du garage', 1);
