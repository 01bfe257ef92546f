#!/usr/bin/env bash
# Builds both sites, serves fresh copies of them (new databases) on 127.0.0.1:8101 and :8102
# with start.sh, and runs the tests against them.
set -eu
cd "$(dirname "$0")"
dotnet build -nologo -v q 001_project/src/project.vbproj
dotnet build -nologo -v q 002_myproject/src/myproject.vbproj
run=$(mktemp -d)
cp -r start.sh stubs 001_project 002_myproject "$run"
find "$run" \( -name '*.sqlite*' -o -name '*.jpg' \) -delete
setsid bash "$run/start.sh" "$run/001_project/src" 8101 > "$run/001.log" 2>&1 &
one=$!
setsid bash "$run/start.sh" "$run/002_myproject/src" 8102 > "$run/002.log" 2>&1 &
two=$!
trap 'kill -- -$one -$two 2>/dev/null' EXIT
for port in 8101 8102; do
  for i in $(seq 60); do curl -s -o /dev/null http://127.0.0.1:$port/ && break; sleep 1; done
done
export SITE001_URL=http://127.0.0.1:8101/ SITE002_URL=http://127.0.0.1:8102/ SITE002_DIR="$run/002_myproject/src"
dotnet test tests/SiteTests
