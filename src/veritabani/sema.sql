-- dradaRia database schema (PostgreSQL; the Lokal sample dradaRiaOrnek.db is made from it with
-- "serial PRIMARY KEY" read as "INTEGER PRIMARY KEY AUTOINCREMENT").

CREATE TABLE birimler (
    birim           text PRIMARY KEY
);

CREATE TABLE stok_kart (
    stok_kod        text PRIMARY KEY,
    stok_ad         text NOT NULL,
    stok_tip        text NOT NULL,
    stok_birim      text NOT NULL,
    dosya_yol       text,
    anahtar_kelime  text,
    en              numeric,
    boy             numeric,
    kalinlik        numeric,
    agirlik         numeric
);

CREATE TABLE stok_birim (
    sn              serial PRIMARY KEY,
    stok_kod        text NOT NULL REFERENCES stok_kart (stok_kod),
    stok_birim      text NOT NULL,
    ikinci_birim    text NOT NULL REFERENCES birimler (birim),
    katsayi         numeric NOT NULL DEFAULT 1,
    UNIQUE (stok_kod, ikinci_birim)
);

CREATE TABLE recete (
    recete_kod      text PRIMARY KEY
);

CREATE TABLE recete_detay (
    sn              serial PRIMARY KEY,
    recete_kod      text NOT NULL REFERENCES recete (recete_kod) ON DELETE CASCADE,
    stok_kod        text NOT NULL,
    recete_birim    text NOT NULL,
    recete_miktar   numeric NOT NULL,
    aciklama        text,
    UNIQUE (recete_kod, stok_kod)
);

CREATE TABLE uretim_bolum (
    bolum_ad        text PRIMARY KEY
);

CREATE TABLE uretim_tezgah (
    bolum_ad        text NOT NULL REFERENCES uretim_bolum (bolum_ad) ON UPDATE CASCADE,
    tezgah_ad       text NOT NULL UNIQUE,
    PRIMARY KEY (bolum_ad, tezgah_ad)
);

CREATE TABLE operasyon (
    sira_no         serial PRIMARY KEY,
    stok_kod        text NOT NULL UNIQUE,
    aciklama        text NOT NULL
);

CREATE TABLE operasyon_detay (
    sira_no            serial PRIMARY KEY,
    master_sira_no     integer NOT NULL REFERENCES operasyon (sira_no),
    tezgah_kod         text NOT NULL REFERENCES uretim_tezgah (tezgah_ad) ON UPDATE CASCADE,
    sure_dk            numeric NOT NULL,
    adam_adet          integer NOT NULL,
    aciklama           text,
    operasyon_sira_no  integer NOT NULL
);

CREATE TABLE agac_takas (
    sn              serial PRIMARY KEY,
    ana_stok        text NOT NULL,
    seviye          text NOT NULL,
    kademe          integer NOT NULL,
    stok_kod        text NOT NULL,
    stok_adet       integer NOT NULL
);

CREATE TABLE ihtiyac_listesi (
    stok_kod        text PRIMARY KEY,
    stok_ad         text,
    miktar          numeric NOT NULL,
    birim           text,
    stok_tip        text
);

CREATE TABLE yazilan_recete_listesi (
    recete_kod      text PRIMARY KEY
);

INSERT INTO birimler (birim) VALUES ('ADET'), ('KG'), ('M'), ('M2');
