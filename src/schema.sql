CREATE TABLE badservers(servers TEXT, predefined TEXT);
