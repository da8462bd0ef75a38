"""Stand-in für den Download-Server: baut die Stand-in-Anwendung (StandInApp), packt sie als
jaegerTool®.exe mit einer Datei in einem Unterordner in jaegerTool.zip und liefert den Ordner
mit Pythons http.server auf 127.0.0.1 aus. Gibt die URL des Archivs aus (für INSTALLER_ZIP_URL)."""
import argparse, functools, http.server, os, subprocess, sys, tempfile, zipfile

parser = argparse.ArgumentParser()
parser.add_argument("--port", type=int, default=8765, help="0 wählt einen freien Port")
parser.add_argument("--dir", help="ausgelieferter Ordner (Standard: ein neuer temporärer)")
args = parser.parse_args()
folder = args.dir or tempfile.mkdtemp()
build = tempfile.mkdtemp()

here = os.path.dirname(os.path.abspath(__file__))
subprocess.run(["dotnet", "build", os.path.join(here, "StandInApp"), "-o", build, "--nologo", "-v", "q"],
               check=True, stdout=sys.stderr)
with zipfile.ZipFile(os.path.join(folder, "jaegerTool.zip"), "w") as archive:
    archive.write(os.path.join(build, "StandInApp.exe"), "jaegerTool®.exe")
    archive.writestr("daten/liesmich.txt", "Daten der Stand-in-Anwendung\n")

handler = functools.partial(http.server.SimpleHTTPRequestHandler, directory=folder)
server = http.server.ThreadingHTTPServer(("127.0.0.1", args.port), handler)
print(f"http://127.0.0.1:{server.server_address[1]}/jaegerTool.zip", flush=True)
server.serve_forever()
