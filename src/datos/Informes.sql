-- Informes database: which company (Disco) and fiscal year (procesador) this till works on.
CREATE TABLE datos_pc (Disco TEXT, procesador TEXT);
