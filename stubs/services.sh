# Sourced by ./start and .ci/run: the environment the program runs in under Mono, its build, and
# the stand-ins for what this machine does not have (see README.md).
root="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)"
run="$root/.run"
mkdir -p "$run"
# The code's paths use backslashes (App_LocalResource\Programs.xml and the like).
export MONO_IOMAP=all

build_program() {
    dotnet build -nologo -v q "$root/src/TensoTester.vbproj" >"$run/build.log" 2>&1 || { cat "$run/build.log"; return 1; }
}

services_up() {
    :
}
