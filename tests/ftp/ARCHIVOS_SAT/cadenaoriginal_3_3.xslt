cadena original: archivo de prueba
