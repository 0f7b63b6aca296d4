-- data.db, the program's SQLite database: the worldwide OUI table MACs and the saved ARP queries
-- historicoARP. Column names are spelt as the program reads them: Mono's grid finds columns by
-- their exact name. The build runs this with the sqlite3 tool when data.db is missing beside the exe;
-- MACs is loaded from the IEEE MA-L list of Debian's ieee-data (oui.txt).
CREATE TABLE MACs (oui TEXT, isPrivate INTEGER, Companyname TEXT, companyaddress TEXT, countrycode TEXT,
    assignmentBlocksize TEXT, datecreated TEXT, dateupdated TEXT);
CREATE TABLE historicoARP (Interfaz TEXT, adap TEXT, direccion TEXT, mac TEXT, tipo TEXT, fabricante TEXT,
    pais TEXT, fecha TEXT);

-- Each line of oui.txt as one row, in file order.
CREATE TEMP TABLE line (t TEXT);
.mode ascii
.separator "\037" "\n"
.import /usr/share/ieee-data/oui.txt line

-- A record starts at its "(hex)" line: "00-00-0C   (hex)<tabs>Company". Then come the "(base 16)" line
-- and the address lines, the last of which is the country code.
CREATE TEMP TABLE l AS SELECT rowid AS n, trim(t, ' ' || char(9) || char(13)) AS t,
    sum(t LIKE '%(hex)%') OVER (ORDER BY rowid) AS r FROM line;
CREATE INDEX l_r ON l (r, n);
CREATE TEMP VIEW address AS SELECT r, n, t FROM l
    WHERE t <> '' AND n > (SELECT h.n + 1 FROM l h WHERE h.r = l.r AND h.t LIKE '%(hex)%');

INSERT INTO MACs (oui, isPrivate, Companyname, companyaddress, countrycode, assignmentBlocksize)
SELECT replace(substr(h.t, 1, 8), '-', ':'), company = 'Private', company,
    (SELECT group_concat(a.t, ' ') FROM address a WHERE a.r = h.r),
    (SELECT a.t FROM address a WHERE a.r = h.r ORDER BY a.n DESC LIMIT 1), 'MA-L'
FROM (SELECT r, n, t, trim(substr(t, instr(t, '(hex)') + 5), ' ' || char(9)) AS company
      FROM l WHERE t LIKE '%(hex)%') h;
