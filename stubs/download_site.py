#!/usr/bin/env python3
"""Stand-in for the Geant4 download site and its page of current links (downloads.example),
which these machines cannot reach.

It makes small archives named and laid out as the GUI expects them, taking the names from the
form's own lists in src/mainForm.grids.vb: the library zip, whose top folder holds bin/, and one
.tar.gz per dataset holding its dataset folder. It writes apps/dyastima/geant4links with the
seven lines that catch_geant4links reads, points downloads.example at this machine in
/etc/hosts (once), and serves the whole over HTTPS on 127.0.0.1 port 443 until it is stopped.
Its certificate for downloads.example is made once and added to the certificates this machine
trusts (update-ca-certificates, which also fills Mono's store).
"""
import http.server
import io
import os
import re
import ssl
import subprocess
import tarfile
import tempfile
import zipfile

SITE = 'https://downloads.example/'
CERTIFICATE = '/usr/local/share/ca-certificates/downloads_example.crt'
KEY = '/etc/ssl/private/downloads_example.key'
FORM = os.path.join(os.path.dirname(os.path.abspath(__file__)), '..', 'src', 'mainForm.grids.vb')


def form_lists():
    text = open(FORM, encoding='utf-8-sig').read()
    single = lambda name: re.search(r'Dim %s As String = "([^"]*)"' % name, text).group(1)
    listed = lambda name: re.findall(r'"([^"]*)"', re.search(r'Dim %s As String\(\) = \{(.*?)\}' % name, text, re.S).group(1))
    return (single('library_file'), single('library_extracted'),
            listed('datasets_files'), listed('datasets_extracted'), listed('datasets_enviromental'))


def make_site(root):
    library_file, library_top, dataset_files, dataset_folders, dataset_variables = form_lists()
    for folder in ('geant4/library', 'geant4/datasets', 'apps/dyastima'):
        os.makedirs(os.path.join(root, folder), exist_ok=True)
    with zipfile.ZipFile(os.path.join(root, 'geant4/library', library_file), 'w') as library:
        library.writestr(library_top + '/bin/G4standin.dll', 'stand-in library file\n')
    for file, folder in zip(dataset_files, dataset_folders):
        with tarfile.open(os.path.join(root, 'geant4/datasets', file), 'w:gz') as dataset:
            data = ('stand-in dataset %s\n' % folder).encode()
            entry = tarfile.TarInfo(folder + '/standin.dat')
            entry.size = len(data)
            dataset.addfile(entry, io.BytesIO(data))
    links = [SITE + 'geant4/library/', library_file, library_top, SITE + 'geant4/datasets/',
             ','.join(dataset_files), ','.join(dataset_folders), ','.join(dataset_variables)]
    with open(os.path.join(root, 'apps/dyastima/geant4links'), 'w') as page:
        page.write('\r\n'.join(links) + '\r\n')


def point_host_here():
    with open('/etc/hosts') as hosts:
        if re.search(r'^127\.0\.0\.1\s.*\bdownloads\.example\b', hosts.read(), re.M):
            return
    with open('/etc/hosts', 'a') as hosts:
        hosts.write('127.0.0.1 downloads.example\n')


def trusted_certificate():
    if not (os.path.exists(CERTIFICATE) and os.path.exists(KEY)):
        subprocess.run(['openssl', 'req', '-x509', '-newkey', 'rsa:2048', '-nodes', '-days', '3650',
                        '-subj', '/CN=downloads.example', '-addext', 'subjectAltName=DNS:downloads.example',
                        '-keyout', KEY, '-out', CERTIFICATE], check=True, capture_output=True)
        subprocess.run(['update-ca-certificates'], check=True, capture_output=True)
    context = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
    context.load_cert_chain(CERTIFICATE, KEY)
    return context


if __name__ == '__main__':
    root = tempfile.mkdtemp(prefix='download_site_')
    make_site(root)
    point_host_here()
    handler = lambda *args: http.server.SimpleHTTPRequestHandler(*args, directory=root)
    server = http.server.ThreadingHTTPServer(('127.0.0.1', 443), handler)
    server.socket = trusted_certificate().wrap_socket(server.socket, server_side=True)
    server.serve_forever()
