#!/bin/sh
# Builds the whole suite into bin/: the user32 stand-in, every program, and a launcher per program.
# bin/X.exe is a small script that runs the assembly bin/X under a copy of the Mono runtime named
# X.exe (bin/rt/X.exe), so every program shows under its own name to the others
# (Process.GetProcessesByName), also to the program that started it: Mono names a child after the
# file it started (X.exe) only when the child has a file of that name mapped.
set -e
cd "$(dirname "$0")"
mkdir -p bin/rt build
gcc -shared -fPIC -O2 -Wall -o bin/libuser32.so stubs/user32.c -lX11 -lXtst -lXRes -lpthread
dotnet build PointNClickSuite.slnx -nologo -v q -clp:ErrorsOnly
cp -a --remove-destination build/. bin/
# user32 for every assembly of every process that runs with this config (the launchers set it).
sed "s#</configuration>#<dllmap dll=\"i:user32.dll\" target=\"$PWD/bin/libuser32.so\" os=\"!windows\"/><dllmap dll=\"i:user32\" target=\"$PWD/bin/libuser32.so\" os=\"!windows\"/></configuration>#" /etc/mono/config > bin/mono.config
for p in osklauncher PNCMacro PNCBreakTimer ConfigPointNClick PointNClick; do
  [ -f build/$p.exe ] || continue
  rm -f bin/$p.exe bin/rt/$p bin/rt/$p.exe
  mv bin/$p.exe.config bin/$p.config 2>/dev/null || true
  cp --remove-destination build/$p.exe bin/$p
  ln /usr/bin/mono-sgen bin/rt/$p.exe 2>/dev/null || cp /usr/bin/mono-sgen bin/rt/$p.exe
  cat > bin/$p.exe <<EOS
#!/bin/sh
# Starts $p under its own name with the suite's settings (see build.sh).
d=\$(dirname "\$(readlink -f "\$0")")
export MONO_IOMAP=all MONO_CONFIG="\$d/mono.config" PATH="\$d/../stubs:\$PATH"
exec "\$d/rt/$p.exe" "\$d/$p" "\$@"
EOS
  chmod +x bin/$p.exe
done
